''' <summary>The options dialog (E), from its controls.</summary>
Public Class OptionsTests
    Implements IDisposable
    Private ReadOnly Box As New Sandbox()

    Private Function Open() As FormMain
        Dim form As New FormMain()
        form.Show()
        Return form
    End Function

    <Fact>
    Public Sub EverySettingIsLoadedAndSavedBack()
        Box.SetOption("CheckBoxPluginG", "True")
        Box.SetOption("CheckBoxDarkMode", "False")
        Box.SetOption("TextBoxPrefixe", "0")
        Utils.PrintIniFile(Utils.GetIniFileLicence(), "LICENCE", "LICENCE_NAME", "Acme SARL")
        Dim form = Open()
        Assert.True(form.CheckBoxPluginG.Checked)
        Assert.False(form.CheckBoxDarkMode.Checked)
        Assert.Equal("Acme SARL", form.TextBoxLicenceUser.Text)
        form.TextBoxSmsName.Text = "Acme"
        form.CheckBoxCrm.Checked = True
        Using answers As New Dialogs()
            form.ButtonSave.PerformClick()
            Assert.Equal({"Paramètres enregistrés."}, answers.Messages)
        End Using
        Dim again = Open()
        Assert.True(again.CheckBoxPluginG.Checked)
        Assert.Equal("Acme", again.TextBoxSmsName.Text)
        Assert.True(again.CheckBoxCrm.Checked)
        Assert.Equal("0", again.TextBoxPrefixe.Text)
        Assert.Equal("Acme SARL", Utils.ReadIniFile(Utils.GetIniFileLicence(), "LICENCE", "LICENCE_NAME", ""))
        Assert.False(Utils.IsRegistered())
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Box.Dispose()
    End Sub
End Class
