Option Compare Text
Imports System.IO

''' <summary>
''' An INI file in memory: sections of key=value lines. Names are found without regard to case,
''' as the Windows profile functions do, and a section or key that exists is never added twice.
''' </summary>
Public Class IniFile

    Private ReadOnly mSections As New List(Of IniSection)

    ''' <summary>
    ''' Reads the file. Without merge, what was loaded before is dropped first. A missing file
    ''' gives an empty INI.
    ''' </summary>
    Public Sub Load(ByVal aFile As String, ByVal merge As Boolean)
        If Not merge Then mSections.Clear()
        If Not File.Exists(aFile) Then Exit Sub
        Dim mSection As IniSection = Nothing
        For Each aLine As String In File.ReadAllLines(aFile)
            aLine = Trim(aLine)
            If aLine.StartsWith("[") And aLine.EndsWith("]") Then
                mSection = AddSection(Mid(aLine, 2, Len(aLine) - 2))
            ElseIf mSection IsNot Nothing And InStr(aLine, "=") > 1 And Not aLine.StartsWith(";") Then
                mSection.AddKey(Trim(Split(aLine, "=", 2)(0))).Value = Trim(Split(aLine, "=", 2)(1))
            End If
        Next
    End Sub

    Public Sub Save(ByVal aFile As String)
        Dim myWriter As New StringWriter()
        For Each mSection In mSections
            myWriter.WriteLine("[" & mSection.Name & "]")
            For Each mKey In mSection.Keys
                myWriter.WriteLine(mKey.Name & "=" & mKey.Value)
            Next
        Next
        File.WriteAllText(aFile, myWriter.ToString())
    End Sub

    ''' <summary>The section of that name, added when it does not exist.</summary>
    Public Function AddSection(ByVal aName As String) As IniSection
        For Each mSection In mSections
            If mSection.Name = aName Then Return mSection
        Next
        AddSection = New IniSection(aName)
        mSections.Add(AddSection)
    End Function

    ''' <summary>The value of the key, or Nothing when the section or the key is absent.</summary>
    Public Function GetKeyValue(ByVal aSection As String, ByVal aKey As String) As String
        For Each mSection In mSections
            If mSection.Name = aSection Then
                For Each mKey In mSection.Keys
                    If mKey.Name = aKey Then Return mKey.Value
                Next
            End If
        Next
        Return Nothing
    End Function

    Public Class IniSection
        Public ReadOnly Name As String
        Public ReadOnly Keys As New List(Of IniKey)

        Public Sub New(ByVal aName As String)
            Name = aName
        End Sub

        ''' <summary>The key of that name, added when it does not exist.</summary>
        Public Function AddKey(ByVal aName As String) As IniKey
            For Each mKey In Keys
                If mKey.Name = aName Then Return mKey
            Next
            AddKey = New IniKey With {.Name = aName, .Value = ""}
            Keys.Add(AddKey)
        End Function
    End Class

    Public Class IniKey
        Public Name As String
        Public Value As String
    End Class
End Class
