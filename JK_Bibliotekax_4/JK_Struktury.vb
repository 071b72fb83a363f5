Public Module JK_Struktury

    ''' <summary>The program's own parameters, which the options window shows by group.</summary>
    Public Class MyApp_Par_Dodatkowe_Class

        Public ReadOnly Lista As New List(Of Par_Dodatkowy)

        Public Class Par_Dodatkowy

            Public Enum MyApp_Par_Dodatkowe_Enum_Typ_Elementow
                Tekst
                Lista_Rozwijalna
            End Enum

            Public Nazwa As String
            Public Domyslna As String
            Public Grupa As String
            Public Typ As MyApp_Par_Dodatkowe_Enum_Typ_Elementow
            ''' <summary>What a Lista_Rozwijalna offers.</summary>
            Public Wartosci As String()

        End Class

        ''' <summary>Registers the parameter, once a name, and saves its default where the registry has none.</summary>
        Public Sub AddNew(Nazwa As String, Domyslna As String, Optional Grupa As String = "", Optional Typ As Par_Dodatkowy.MyApp_Par_Dodatkowe_Enum_Typ_Elementow = Par_Dodatkowy.MyApp_Par_Dodatkowe_Enum_Typ_Elementow.Tekst, Optional Wartosci As String() = Nothing)
            Lista.RemoveAll(Function(Par) Par.Nazwa = Nazwa)
            Lista.Add(New Par_Dodatkowy With {.Nazwa = Nazwa, .Domyslna = Domyslna, .Grupa = Grupa, .Typ = Typ, .Wartosci = Wartosci})
            If Not Rejestr_Czy_jest(Nazwa) Then Rejestr_Zapisz(Nazwa, Domyslna)
        End Sub

    End Class

End Module
