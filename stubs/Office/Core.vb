' Stand-in for Office core (Microsoft.Office.Core): command bars and the enums the add-in names.
Namespace Microsoft.Office.Core

    Public Enum MsoBarProtection
        msoBarNoProtection = 0
        msoBarNoCustomize = 1
    End Enum

    Public Enum MsoCTPDockPosition
        msoCTPDockPositionLeft = 0
        msoCTPDockPositionTop = 1
        msoCTPDockPositionRight = 2
        msoCTPDockPositionBottom = 3
        msoCTPDockPositionFloating = 4
    End Enum

    Public Enum RibbonControlSize
        RibbonControlSizeRegular = 0
        RibbonControlSizeLarge = 1
    End Enum

    Public Class CommandBars
        Default Public ReadOnly Property Item(index As Object) As CommandBar
            Get
                ' Any index gives a new, empty bar, so settings made on it are lost. Office
                ' returns the existing bar, or fails for an unknown name.
                Return New CommandBar
            End Get
        End Property

        ''' <summary>Runs a built-in command by its id; the stand-in has none to run.</summary>
        Public Sub ExecuteMso(idMso As String)
        End Sub
    End Class

    Public Class CommandBar
        Public Property Protection As MsoBarProtection
        Public ReadOnly Property Controls As New CommandBarControls
    End Class

    Public Class CommandBarControls
        Inherits List(Of CommandBarControl)

        Public Overloads Function Add(Optional Type As Object = Nothing) As CommandBarControl
            Dim c As New CommandBarControl
            MyBase.Add(c)
            Return c
        End Function
    End Class

    Public Class CommandBarControl
        Public Property Caption As String
        Public Property OnAction As String
        Public ReadOnly Property Controls As New CommandBarControls
    End Class

    Public Class CommandBarButton
        Inherits CommandBarControl
    End Class
End Namespace
