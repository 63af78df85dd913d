' Shows which visual style file is in use, lets the user pick an .msstyles file and apply it, or
' reapply the stock Aero style, through a uxtheme function imported by ordinal. Load reads the
' active theme through ThemeInfo and enables Restore only when the Aero style file exists.
' Browsing stores the chosen path in the open-file dialog, and Apply later reads it from there.
' Apply and Restore both end the process right after the call. The language combo switches every
' visible caption between English and Spanish.
Imports System.Runtime.InteropServices

Public Class Main

    Private Sub Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Setting index 0 raises SelectedIndexChanged whenever the index actually changes, so the
        ' English captions are filled in at startup. An exception thrown by CurrentTheme on the
        ' next line would escape this handler.
        cmbLanguage.SelectedIndex = 0
        lblStyle.Text = ThemeInfo.CurrentTheme.FileName
        ' Restore is offered only when this exact file exists, because btnRestore_Click applies
        ' that same path.
        If My.Computer.FileSystem.FileExists(Environment.GetEnvironmentVariable("windir") & "\Resources\Themes\Aero\aero.msstyles") = True Then
            btnRestore.Enabled = True
        End If
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        msStyle.Filter = "MsStyles|*.msstyles"
        msStyle.InitialDirectory = Environment.GetEnvironmentVariable("windir") & "\Resources\Themes"
        ' Apply stays disabled until a file is confirmed here, so btnApply_Click always has a
        ' chosen FileName. Editing txtPath by hand does not change what is applied.
        If msStyle.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtPath.Text = msStyle.FileName
            btnApply.Enabled = True
        End If
    End Sub

    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        ' Reads the dialog's FileName rather than txtPath.Text, and passes NormalColor, NormalSize
        ' and zero for the reserved flags. End then stops the application at once, without raising
        ' the form's closing events.
        SetSystemVisualStyle(msStyle.FileName, "NormalColor", "NormalSize", &H0)
        End
    End Sub

    Private Sub cmbLanguage_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLanguage.SelectedIndexChanged
        ' Index 0 is English and 1 is Spanish, and any other index leaves the captions unchanged.
        Select Case cmbLanguage.SelectedIndex
            Case 0
                NowInfo.Text = "Current Style"
                lblInfo.Text = "This program is useful to apply styles (MsStyles files) without any theme files on any Windows , furthermore can inject the style on Windows Vista and Windows Seven in Starter and Home Basic versions. In this versions only the NO aero style will show. So, be sure you will use a NO aero styles, otherwise, nothing will change." & vbNewLine & vbNewLine & "NOTE: Windows must be patched to apply this files. More info and the patch:"
                GroupBox3.Text = "Select Style"
                btnSearch.Text = "Search"
                btnApply.Text = "Apply"
                btnRestore.Text = "Restore to Windows basic style"
            Case 1
                NowInfo.Text = "Estilo actualmente usado"
                lblInfo.Text = "Este programa es de utilidad para aplicar estilos (archivos msstyles) sin sus respectivos archivos themes en todas las versiones de Windows, además tiene la posibilidad de inyectar el estilo en Windows Vista y Windows 7 en las ediciones Starter y Home Basic; En estas versiones solo se mostrará el estilo básico NO aero. Así que asegúrese de haber bajado o creado algún tema que incluya NO aero, de lo contrario nada cambiará." & vbNewLine & vbNewLine & "NOTA: Windows tiene que estar parchado para poder aplicar estos archivos. Para el parche y más información siga el siguiente link:"
                GroupBox3.Text = "Seleccionar Estilo"
                btnSearch.Text = "Buscar"
                btnApply.Text = "Aplicar"
                btnRestore.Text = "Restaurar al básico de Windows"
        End Select
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        System.Diagnostics.Process.Start("http://www.stylechanger-author.example")
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        System.Diagnostics.Process.Start("http://stylechanger-author.example/blog/?p=3628")
    End Sub

    Private Sub btnRestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestore.Click
        ' Same call as Apply, but aimed at the Aero file whose existence was checked at load. The
        ' process also ends immediately afterwards.
        SetSystemVisualStyle(Environment.GetEnvironmentVariable("windir") & "\Resources\Themes\Aero\aero.msstyles", "NormalColor", "NormalSize", &H0)
        End
    End Sub

    ''' <summary>
    ''' Binds to export ordinal 65 of UxTheme rather than to a name. Unicode marshaling passes the
    ''' three strings as UTF-16, and the body stays empty because the runtime supplies the
    ''' implementation.
    ''' </summary>
    <DllImport("UxTheme.DLL", EntryPoint:="#65", CharSet:=CharSet.Unicode, BestFitMapping:=False)> _
    Public Shared Function SetSystemVisualStyle(ByVal pszFilename As String, ByVal pszColor As String, ByVal pszSize As String, ByVal dwReserved As Int32) As Int32
    End Function


End Class
