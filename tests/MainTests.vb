Imports System.IO
Imports System.Reflection

''' <summary>
''' The jobs of Style Changer through form Main and ThemeInfo. Each test has a Windows folder of
''' its own holding the Aero style, and a state file of its own for the uxtheme stand-in.
''' </summary>
Public Class MainTests
    Implements IDisposable

    Private ReadOnly Windir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly AeroStyle As String = Windir & "\Resources\Themes\Aero\aero.msstyles"

    Public Sub New()
        ' Every test instance gets a fresh random folder under the temp path, so styles, the Aero
        ' file and the state file never carry over between tests.
        Directory.CreateDirectory(Windir & "/Resources/Themes/Aero")
        File.WriteAllText(AeroStyle, "")
        ' The process-wide variables point the form and ThemeInfo at this instance's folder, so
        ' the constructor must run before any form is made.
        Environment.SetEnvironmentVariable("windir", Windir)
        Environment.SetEnvironmentVariable("UXTHEME_STATE", Windir & "/uxtheme")
    End Sub

    ''' <summary>
    ''' Deleting the folder recursively also removes any chosen styles, recorder scripts and state
    ''' written during the test.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(Windir, True)
    End Sub

    ''' <summary>
    ''' Showing the form raises its Load event, so assertions see the texts and style it sets up at
    ''' start.
    ''' </summary>
    Private Shared Function Start() As Main
        Dim form As New Main
        form.Show()
        Return form
    End Function

    ''' <summary>Clicks Search and, once the dialog is open, types fileName and presses button.</summary>
    Private Shared Sub Search(form As Main, fileName As String, button As String)
        ' The Tick handler runs through the message loop, so it can run while the Search click
        ' below is still inside the dialog it opened; 200 ms gives that dialog time to appear.
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   ' Stopping first makes the handler run only once, even if the
                                   ' dialog takes longer to handle.
                                   timer.Stop()
                                   ' The newest open form is taken to be the file dialog.
                                   Dim dialog As Form = Application.OpenForms(Application.OpenForms.Count - 1)
                                   ' The file name box is found as the first ComboBox whose text
                                   ' is still empty.
                                   dialog.Controls.OfType(Of ComboBox).First(Function(c) c.Text = "").Text = fileName
                                   dialog.Controls.OfType(Of Button).First(Function(b) b.Text = button).PerformClick()
                               End Sub
        timer.Start()
        form.btnSearch.PerformClick()
        ' The timer is disposed only after the click, and so the dialog, has returned.
        timer.Dispose()
    End Sub

    ''' <summary>
    ''' Mono's shell execute first runs the address as a program found from the working directory,
    ''' so a script put at that path records that the link started it.
    ''' </summary>
    Private Function Opens(link As LinkLabel, url As String) As Boolean
        ' The URL's slashes become folder levels under Windir, which is where a relative program
        ' lookup from that working directory lands.
        Dim recorder As String = Windir & "/" & url
        Directory.CreateDirectory(Path.GetDirectoryName(recorder))
        ' The script touches a file named after its own path plus ".opened", which the loop below
        ' waits for.
        File.WriteAllText(recorder, "#!/bin/sh" & vbLf & "touch ""$0.opened""" & vbLf)
        ' Waiting for chmod makes sure the script is executable before the link is clicked.
        Process.Start("chmod", "+x """ & recorder & """").WaitForExit()
        Environment.CurrentDirectory = Windir
        ' OnLinkClicked is protected, so reflection raises LinkClicked for the first link as a
        ' user click would.
        GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(link, {New LinkLabelLinkClickedEventArgs(link.Links(0))})
        ' The opened program runs on its own, so this polls up to 50 times, 100 ms apart, about 5
        ' seconds in all.
        For i As Integer = 1 To 50
            If File.Exists(recorder & ".opened") Then Return True
            Threading.Thread.Sleep(100)
        Next
        Return False
    End Function

    <Fact>
    Public Sub StartShowsEnglishTextsAndTheActiveStyle()
        Using form = Start()
            Assert.Equal("Current Style", form.NowInfo.Text)
            Assert.Equal(AeroStyle, form.lblStyle.Text)
        End Using
    End Sub

    <Fact>
    Public Sub LanguageSwitchesTheTexts()
        Using form = Start()
            ' Index 1 is Spanish and index 0 English, so switching back checks that every text is
            ' restored.
            form.cmbLanguage.SelectedIndex = 1
            Assert.Equal({"Estilo actualmente usado", "Seleccionar Estilo", "Buscar", "Aplicar", "Restaurar al básico de Windows"},
                         {form.NowInfo.Text, form.GroupBox3.Text, form.btnSearch.Text, form.btnApply.Text, form.btnRestore.Text})
            Assert.StartsWith("Este programa", form.lblInfo.Text)
            form.cmbLanguage.SelectedIndex = 0
            Assert.Equal({"Current Style", "Select Style", "Search", "Apply", "Restore to Windows basic style"},
                         {form.NowInfo.Text, form.GroupBox3.Text, form.btnSearch.Text, form.btnApply.Text, form.btnRestore.Text})
            Assert.StartsWith("This program", form.lblInfo.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SearchPutsTheChosenStyleInTheBoxAndCancelChangesNothing()
        Dim style As String = Windir & "/Royale.msstyles"
        File.WriteAllText(style, "")
        Using form = Start()
            ' Cancel must leave the path box empty and Apply disabled.
            Search(form, "", "Cancel")
            Assert.Equal("", form.txtPath.Text)
            Assert.False(form.btnApply.Enabled)
            Search(form, style, "Open")
            Assert.Equal(Windir & "\Resources\Themes", form.msStyle.InitialDirectory)
            Assert.Equal(style, form.txtPath.Text)
            Assert.True(form.btnApply.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ApplyMakesTheStyleTheActiveOneAtTheNextStart()
        Dim style As String = Windir & "/Royale.msstyles"
        ' The style is applied directly, without a form; 0 is the expected result, and
        ' CurrentTheme must then report it in the text format below.
        Assert.Equal(0, Main.SetSystemVisualStyle(style, "NormalColor", "NormalSize", &H0))
        Assert.Equal("FileName={" & style & "} ColorSchemeName={NormalColor} SizeName={NormalSize}", ThemeInfo.CurrentTheme.ToString())
        Using form = Start()
            Assert.Equal(style, form.lblStyle.Text)
        End Using
    End Sub

    <Fact>
    Public Sub RestoreIsEnabledOnlyWhenTheAeroStyleExists()
        Using form = Start()
            Assert.True(form.btnRestore.Enabled)
        End Using
        ' With the Aero file gone, a newly started form must disable Restore.
        File.Delete(AeroStyle)
        Using form = Start()
            Assert.False(form.btnRestore.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub LinksOpenTheBlogPostAndTheAuthorsSite()
        ' Opens changes the working directory, so it is saved here and put back in Finally even
        ' when an assertion fails.
        Dim cwd As String = Environment.CurrentDirectory
        Try
            Using form = Start()
                Assert.True(Opens(form.LinkLabel2, "http://stylechanger-author.example/blog/?p=3628"))
                Assert.True(Opens(form.LinkLabel3, "http://www.stylechanger-author.example"))
            End Using
        Finally
            Environment.CurrentDirectory = cwd
        End Try
    End Sub

    <Fact>
    Public Sub CurrentThemeThrowsWhenNoStyleIsActive()
        Environment.SetEnvironmentVariable("windir", Nothing)
        ' Assert.Throws needs the exact Exception type, not a subclass.
        Assert.Throws(Of Exception)(Function() ThemeInfo.CurrentTheme)
    End Sub
End Class
