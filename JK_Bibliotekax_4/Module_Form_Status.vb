Imports System.Text.RegularExpressions

''' <summary>
''' The status window that a run writes its progress and errors to. A line may start with a marker:
''' "#C" shows it in red, "#S" in grey. Debug lines show only when _Debug is on.
''' </summary>
Public Module Module_Form_Status

    Public Form_Status_Formatka As Form_Status
    Public _Debug As Boolean = False

    ''' <summary>Adds the line to the status window, opening one where none is.</summary>
    Public Sub Form_Status_Dodaj_Opis(Opis As String, Optional Wyczysc As Boolean = False, Optional Tytul As String = "", Optional Na_Wierzchu As Boolean = False)
        If Form_Status_Formatka Is Nothing Then
            Form_Status_Formatka = New Form_Status
            Form_Status_Formatka.Show()
        End If
        If Wyczysc Then Form_Status_Formatka.RTB_Opis.Clear()
        If Tytul <> "" Then Form_Status_Formatka.Text = Tytul
        Form_Status_Formatka.TopMost = Na_Wierzchu
        Form_Status_Formatka.Dodaj(Opis)
    End Sub

    Public Sub Form_Status_Dodaj_Opis_Debug(Opis As String, Optional Wyczysc As Boolean = False, Optional Tytul As String = "", Optional Na_Wierzchu As Boolean = False)
        If _Debug Then Form_Status_Dodaj_Opis(Opis, Wyczysc, Tytul, Na_Wierzchu)
    End Sub

    Friend Function Bez_Znacznika(Opis As String) As String
        Return Regex.Replace(Opis, "^#[A-Z]", "")
    End Function

    Public Class Form_Status
        Inherits Form

        Public ReadOnly RTB_Opis As New RichTextBox With {.Dock = DockStyle.Fill, .ReadOnly = True}

        Public Sub New()
            Text = "Status"
            Size = New Size(600, 300)
            Controls.Add(RTB_Opis)
        End Sub

        Public Sub Dodaj(Opis As String)
            RTB_Opis.SelectionStart = RTB_Opis.TextLength
            RTB_Opis.SelectionColor = If(Opis.StartsWith("#C"), Color.Red, If(Opis.StartsWith("#S"), Color.Gray, RTB_Opis.ForeColor))
            RTB_Opis.AppendText(Now.ToString("HH:mm:ss ") & Bez_Znacznika(Opis) & vbNewLine)
        End Sub

        ''' <summary>A closed window is made anew by the next line.</summary>
        Protected Overrides Sub OnFormClosed(e As FormClosedEventArgs)
            Form_Status_Formatka = Nothing
            MyBase.OnFormClosed(e)
        End Sub

    End Class

End Module
