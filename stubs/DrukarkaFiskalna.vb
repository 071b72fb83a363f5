' Stand-in for the fiscal printer (a device): each receipt that it prints, its number and gross value,
' is a line in the file that App.config's setting "DrukarkaFiskalna" names. Like a fiscal printer it
' refuses a receipt whose gross value isn't above zero.
Imports System.Configuration
Imports System.IO

Public Module DrukarkaFiskalna

    Public Sub Drukuj(Numer As String, Brutto As Decimal)
        If Brutto <= 0 Then Throw New InvalidOperationException("Drukarka fiskalna odrzuciła paragon " & Numer & ": wartość brutto " & Brutto & " nie jest większa od zera.")
        File.AppendAllText(ConfigurationManager.AppSettings("DrukarkaFiskalna"), Now.ToString("yyyy-MM-dd HH:mm:ss") & vbTab & Numer & vbTab & Brutto.ToString("0.00") & vbNewLine)
    End Sub

End Module
