' Stand-in for the maker's licence check, whose server can't be had here: the program always runs as
' the demo. JK_Kr is a plain reversible encoding (Base64 of UTF-8), so what is encoded decodes again.
Namespace JK_Bibliotekax_4

    Public Module Module_JK_Licencja

        Public Function JK_Czy_Demo() As Boolean
            Return True
        End Function

        ''' <summary>Encodes (Szyfruj True) or decodes (False) the text. The stand-in uses no key.</summary>
        Public Function JK_Kr(Tekst As String, Szyfruj As Boolean, Klucz As String) As String
            If Szyfruj Then Return Convert.ToBase64String(Text.Encoding.UTF8.GetBytes(Tekst))
            Return Text.Encoding.UTF8.GetString(Convert.FromBase64String(Tekst))
        End Function

    End Module

End Namespace
