' Stand-in for Optima's COM API, CDNHlmn: the trade documents (cdn.tranag of the stand-in database)
' that the fiscalisation run picks and fiscalises. Fiskalizuj prints on the fiscal printer stand-in and
' marks the receipt fiscalised with the logged-in operator as its last modifier, as Optima does.
Imports System.Runtime.InteropServices
Imports CDNBase

Namespace CDNHlmn

    <ProgId("CDN.DokumentyHaMag")>
    Public Class DokumentyHaMag

        Private ReadOnly Sesja As Sesja

        Public Sub New(Sesja As Sesja)
            Me.Sesja = Sesja
        End Sub

        ''' <summary>The document that the filter (a condition on cdn.tranag) picks; an error where none.</summary>
        Public Function Item(Filtr As String) As IDokumentHaMag
            Dim Dokumenty = Baza.Czytaj("select trn_trnid, trn_numerpelny, trn_razembrutto, trn_opemodid from cdn.tranag where " & Filtr)
            If Dokumenty.Rows.Count = 0 Then Throw New InvalidOperationException("Nie ma dokumentu, dla którego " & Filtr & ".")
            Return New DokumentHaMagClass(Sesja, Dokumenty.Rows(0))
        End Function

    End Class

    Public Interface IDokumentHaMag
        ReadOnly Property ID As Integer
        ReadOnly Property NumerPelny As String
        Sub Fiskalizuj()
    End Interface

    Public Class DokumentHaMagClass
        Implements IDokumentHaMag

        Private ReadOnly Sesja As Sesja
        Private ReadOnly Brutto As Decimal
        Public ReadOnly Property ID As Integer Implements IDokumentHaMag.ID
        Public ReadOnly Property NumerPelny As String Implements IDokumentHaMag.NumerPelny
        ''' <summary>The operator who last modified the document.</summary>
        Public ReadOnly Property ModOpeId As Integer

        Public Sub New(Sesja As Sesja, Wiersz As DataRow)
            Me.Sesja = Sesja
            ID = Wiersz("trn_trnid")
            NumerPelny = Wiersz("trn_numerpelny")
            Brutto = Wiersz("trn_razembrutto")
            ModOpeId = Wiersz("trn_opemodid")
        End Sub

        ''' <summary>Prints the receipt and marks it fiscalised; a refusal is kept in TrN_FiskalnaErr and thrown.</summary>
        Public Sub Fiskalizuj() Implements IDokumentHaMag.Fiskalizuj
            Try
                DrukarkaFiskalna.Drukuj(NumerPelny, Brutto)
            Catch ex As Exception
                Baza.Wykonaj("update cdn.tranag set trn_fiskalnaerr = @p0 where trn_trnid = @p1", ex.Message, ID)
                Throw
            End Try
            Baza.Wykonaj("update cdn.tranag set trn_fiskalna = 1, trn_fiskalnaerr = null, trn_opemodid = @p0 where trn_trnid = @p1", Sesja.Login.OperatorId, ID)
        End Sub

    End Class

End Namespace
