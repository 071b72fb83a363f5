Imports Microsoft.Win32

''' <summary>
''' The base form of the maker's programs: the top menu with the options window and starting with the
''' user's session (TSMI_AutoStart, hidden until a program shows it), and the status strip.
''' </summary>
Public Class Form_Pusta
    Inherits Form

    Public WithEvents SS_Gorny As New MenuStrip
    Public WithEvents TSMI_Opcje As New ToolStripMenuItem("Opcje")
    Public WithEvents TSMI_Parametry As New ToolStripMenuItem("Parametry...")
    Public WithEvents TSMI_AutoStart As New ToolStripMenuItem("Uruchamiaj przy starcie systemu") With {.Visible = False}
    Public WithEvents SS_Dolny As New StatusStrip
    Public WithEvents TSL_Status As New ToolStripStatusLabel("Status")
    Public WithEvents _Form_Opcje As New Form_Opcje

    Public Const Klucz_AutoStart As String = "Software\Microsoft\Windows\CurrentVersion\Run"

    Public Sub New()
        TSMI_Opcje.DropDownItems.AddRange({TSMI_Parametry, TSMI_AutoStart})
        SS_Gorny.Items.Add(TSMI_Opcje)
        SS_Dolny.Items.Add(TSL_Status)
        Controls.Add(SS_Dolny)
        Controls.Add(SS_Gorny)
        MainMenuStrip = SS_Gorny
    End Sub

    Private Sub TSMI_Opcje_DropDownOpening(sender As Object, e As EventArgs) Handles TSMI_Opcje.DropDownOpening
        Using Klucz = Registry.CurrentUser.CreateSubKey(Klucz_AutoStart)
            TSMI_AutoStart.Checked = Klucz.GetValue(Application.ProductName) IsNot Nothing
        End Using
    End Sub

    ''' <summary>Writes the running program's path under the Run key, or deletes it.</summary>
    Private Sub TSMI_AutoStart_Click(sender As Object, e As EventArgs) Handles TSMI_AutoStart.Click
        Using Klucz = Registry.CurrentUser.CreateSubKey(Klucz_AutoStart)
            If TSMI_AutoStart.Checked Then
                Klucz.DeleteValue(Application.ProductName, False)
            Else
                Klucz.SetValue(Application.ProductName, """" & Application.ExecutablePath & """")
            End If
            TSMI_AutoStart.Checked = Not TSMI_AutoStart.Checked
        End Using
    End Sub

    ''' <summary>Opens the options window normal and on screen, whatever size and place it was given.</summary>
    Private Sub TSMI_Parametry_Click(sender As Object, e As EventArgs) Handles TSMI_Parametry.Click
        _Form_Opcje.WindowState = FormWindowState.Normal
        _Form_Opcje.StartPosition = FormStartPosition.CenterScreen
        _Form_Opcje.Size = New Size(700, 350)
        _Form_Opcje.Wczytaj()
        If _Form_Opcje.ShowDialog(Me) = DialogResult.OK Then _Form_Opcje.Zapisz()
    End Sub

End Class
