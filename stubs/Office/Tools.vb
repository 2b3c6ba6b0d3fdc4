' Stand-in for the VSTO runtime (Microsoft.Office.Tools, .Outlook, .Ribbon and
' Microsoft.VisualStudio.Tools.Applications.Runtime): the add-in base with its start-up sequence,
' custom task panes and ribbon controls that tell the host when they change.
Imports System.ComponentModel
Imports System.Drawing

Namespace Microsoft.VisualStudio.Tools.Applications.Runtime
    <AttributeUsage(AttributeTargets.Class)>
    Public Class StartupObjectAttribute
        Inherits Attribute
        Public Sub New(index As Integer)
        End Sub
    End Class

    ''' <summary>The cached-data host; the stand-in keeps no cached data, so add-ins get Nothing.</summary>
    Public Class DataHost
        Public ReadOnly Property IsCacheInitialized As Boolean
        Public Sub FillCachedData(addIn As Object)
        End Sub
        Public Sub StartCaching(addIn As Object, name As String)
        End Sub
        Public Sub StopCaching(addIn As Object, name As String)
        End Sub
        Public Function IsCached(addIn As Object, name As String) As Boolean
            Return False
        End Function
        Public Function NeedsFill(addIn As Object, name As String) As Boolean
            Return False
        End Function
    End Class
End Namespace

Namespace Microsoft.Office.Tools

    Public Class CustomTaskPane
        Public ReadOnly Property Control As UserControl
        Public ReadOnly Property Title As String
        Private Dock_ As Microsoft.Office.Core.MsoCTPDockPosition = Microsoft.Office.Core.MsoCTPDockPosition.msoCTPDockPositionRight
        Private Width_ As Integer = 300
        Private Visible_ As Boolean
        Public Event Changed As EventHandler

        Friend Sub New(control As UserControl, title As String)
            Me.Control = control
            Me.Title = title
        End Sub

        Public Property DockPosition As Microsoft.Office.Core.MsoCTPDockPosition
            Get
                Return Dock_
            End Get
            Set(value As Microsoft.Office.Core.MsoCTPDockPosition)
                Dock_ = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return Width_
            End Get
            Set(value As Integer)
                Width_ = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return Visible_
            End Get
            Set(value As Boolean)
                Visible_ = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property
    End Class

    Public Class CustomTaskPaneCollection
        Inherits List(Of CustomTaskPane)
        Implements IDisposable
        Private ReadOnly Factory As Outlook.Factory

        Friend Sub New(factory As Outlook.Factory)
            Me.Factory = factory
        End Sub

        Public Overloads Function Add(control As UserControl, title As String) As CustomTaskPane
            Dim pane As New CustomTaskPane(control, title)
            MyBase.Add(pane)
            Factory.OnTaskPaneAdded(pane)
            Return pane
        End Function

        Public Sub BeginInit()
        End Sub

        Public Sub EndInit()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Clear()
        End Sub
    End Class
End Namespace

Namespace Microsoft.Office.Tools.Outlook

    ''' <summary>What the host gives the add-in: the ribbon factory and task pane collections.</summary>
    Public Class Factory
        Public Event TaskPaneAdded(pane As CustomTaskPane)
        Private ReadOnly Ribbons As New Ribbon.RibbonFactory

        Public Function GetRibbonFactory() As Ribbon.RibbonFactory
            Return Ribbons
        End Function

        Public Function CreateCustomTaskPaneCollection(host As Object, container As Object, name As String, identifier As String, addIn As Object) As CustomTaskPaneCollection
            Return New CustomTaskPaneCollection(Me)
        End Function

        Friend Sub OnTaskPaneAdded(pane As CustomTaskPane)
            RaiseEvent TaskPaneAdded(pane)
        End Sub
    End Class

    ''' <summary>The add-in base: Initialize, data bindings, FinishInitialization, Startup; Shutdown.</summary>
    Public MustInherit Class OutlookAddInBase
        Implements IDisposable
        Private ReadOnly Services As IServiceProvider
        Public ReadOnly Property DataHost As Microsoft.VisualStudio.Tools.Applications.Runtime.DataHost = Nothing
        Public Event Startup As EventHandler
        Public Event Shutdown As EventHandler

        Protected Sub New(factory As Factory, serviceProvider As IServiceProvider, primaryCookie As String, identifier As String)
            Services = serviceProvider
        End Sub

        Protected Overridable Sub Initialize()
        End Sub

        Protected Overridable Sub InitializeDataBindings()
        End Sub

        Protected Overridable Sub FinishInitialization()
        End Sub

        Protected Overridable Sub OnStartup()
            RaiseEvent Startup(Me, EventArgs.Empty)
        End Sub

        Protected Overridable Sub OnShutdown()
            RaiseEvent Shutdown(Me, EventArgs.Empty)
        End Sub

        Protected Sub BeginInit()
        End Sub

        Protected Sub EndInit()
        End Sub

        ''' <summary>The host's object of that type (the Outlook Application).</summary>
        Protected Function GetHostItem(Of T)(type As Type, name As String) As T
            Return CType(Services.GetService(type), T)
        End Function

        ''' <summary>The host's sequence at load: Initialize, data bindings, FinishInitialization.</summary>
        Public Sub RunStartup()
            ' RunStartup never calls OnStartup, so in this stub the Startup event is raised only
            ' if a derived class calls OnStartup itself, whereas VSTO raises Startup on its own
            ' once the add-in has finished initializing.
            Initialize()
            InitializeDataBindings()
            FinishInitialization()
        End Sub

        ''' <summary>The host's call when Outlook closes.</summary>
        Public Sub RunShutdown()
            OnShutdown()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class
End Namespace

Namespace Microsoft.Office.Tools.Ribbon

    Public Delegate Sub RibbonControlEventHandler(sender As Object, e As RibbonControlEventArgs)
    Public Delegate Sub RibbonUIEventHandler(sender As Object, e As RibbonUIEventArgs)

    Public Class RibbonControlEventArgs
        Inherits EventArgs
        Public Property Control As RibbonComponent
    End Class

    Public Class RibbonUIEventArgs
        Inherits EventArgs
    End Class

    Public Enum RibbonControlIdType
        Custom = 0
        Office = 1
    End Enum

    Public Class RibbonControlId
        Public Property ControlIdType As RibbonControlIdType
        Public Property OfficeId As String
    End Class

    ''' <summary>A ribbon element; Changed tells the host to redraw it.</summary>
    Public Class RibbonComponent
        Inherits Component
        Private ReadOnly Values As New Dictionary(Of String, Object)
        Public Property Name As String
        ''' <summary>
        ''' SuperTip, ScreenTip, ShowImage, ControlSize and Image are plain properties that bypass
        ''' SetValue, so setting them raises no Changed event in this stub and the host is never
        ''' told to redraw the control; only Label, Enabled, Visible and Checked do, while a VSTO
        ''' ribbon control also refreshes when these properties are set at run time.
        ''' </summary>
        Public Property SuperTip As String
        Public Property ScreenTip As String
        Public Property ShowImage As Boolean
        Public Property ControlSize As Microsoft.Office.Core.RibbonControlSize
        Public Property Image As Image
        Public ReadOnly Property ControlId As New RibbonControlId
        Public Event Changed As EventHandler

        Protected Function GetValue(Of T)(key As String, defaultValue As T) As T
            Return If(Values.ContainsKey(key), CType(Values(key), T), defaultValue)
        End Function

        Protected Sub SetValue(key As String, value As Object)
            Values(key) = value
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Public Property Label As String
            Get
                Return GetValue(Of String)("Label", "")
            End Get
            Set(value As String)
                SetValue("Label", value)
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return GetValue("Enabled", True)
            End Get
            Set(value As Boolean)
                SetValue("Enabled", value)
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return GetValue("Visible", True)
            End Get
            Set(value As Boolean)
                SetValue("Visible", value)
            End Set
        End Property

        Public Sub SuspendLayout()
        End Sub

        Public Sub ResumeLayout(performLayout As Boolean)
        End Sub

        Public Sub PerformLayout()
        End Sub
    End Class

    Public Class RibbonControl
        Inherits RibbonComponent
    End Class

    Public Class RibbonButton
        Inherits RibbonControl
        Public Event Click As RibbonControlEventHandler

        ''' <summary>A click, as the host's button raises it.</summary>
        Public Sub PerformClick()
            RaiseEvent Click(Me, New RibbonControlEventArgs With {.Control = Me})
        End Sub
    End Class

    Public Class RibbonToggleButton
        Inherits RibbonButton

        Public Property Checked As Boolean
            Get
                Return GetValue("Checked", False)
            End Get
            Set(value As Boolean)
                SetValue("Checked", value)
            End Set
        End Property
    End Class

    Public Class RibbonDropDownItem
        Inherits RibbonComponent
    End Class

    Public Class RibbonComboBox
        Inherits RibbonControl
        Public ReadOnly Property Items As New BindingList(Of RibbonDropDownItem)
        Public Property Text As String
        Public Event TextChanged As RibbonControlEventHandler

        ''' <summary>The user chose or typed this text.</summary>
        Public Sub ChooseText(value As String)
            Text = value
            RaiseEvent TextChanged(Me, New RibbonControlEventArgs With {.Control = Me})
        End Sub
    End Class

    Public Class RibbonMenu
        Inherits RibbonControl
        Public ReadOnly Property Items As New List(Of RibbonControl)
    End Class

    Public Class RibbonGroup
        Inherits RibbonComponent
        Public ReadOnly Property Items As New List(Of RibbonControl)
    End Class

    Public Class RibbonTab
        Inherits RibbonComponent
        Public ReadOnly Property Groups As New List(Of RibbonGroup)
    End Class

    Public Class RibbonFactory
        Public Function CreateRibbonTab() As RibbonTab
            Return New RibbonTab
        End Function
        Public Function CreateRibbonGroup() As RibbonGroup
            Return New RibbonGroup
        End Function
        Public Function CreateRibbonButton() As RibbonButton
            Return New RibbonButton
        End Function
        Public Function CreateRibbonToggleButton() As RibbonToggleButton
            Return New RibbonToggleButton
        End Function
        Public Function CreateRibbonComboBox() As RibbonComboBox
            Return New RibbonComboBox
        End Function
        Public Function CreateRibbonMenu() As RibbonMenu
            Return New RibbonMenu
        End Function
        Public Function CreateRibbonDropDownItem() As RibbonDropDownItem
            Return New RibbonDropDownItem
        End Function
    End Class

    ''' <summary>A ribbon: its tabs, its Load event (raised by the host) and its factory.</summary>
    Public Class RibbonBase
        Inherits Component
        Public ReadOnly Property Factory As RibbonFactory
        Public ReadOnly Property Tabs As New List(Of RibbonTab)
        Public Property Name As String
        Public Property RibbonType As String
        Public Event Load As RibbonUIEventHandler

        Protected Sub New(factory As RibbonFactory)
            Me.Factory = factory
        End Sub

        Public Sub RaiseLoad()
            RaiseEvent Load(Me, New RibbonUIEventArgs)
        End Sub

        Public Sub SuspendLayout()
        End Sub

        Public Sub ResumeLayout(performLayout As Boolean)
        End Sub
    End Class
End Namespace
