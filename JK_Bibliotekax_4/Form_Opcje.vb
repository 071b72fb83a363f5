''' <summary>The options window: each registered parameter with its group and value; a list's values in a drop-down.</summary>
Public Class Form_Opcje
    Inherits Form

    ''' <summary>
    ''' With adding and deleting rows off, Rows holds only the rows Wczytaj made, so Zapisz writes
    ''' each registered parameter and never a blank new-row.
    ''' </summary>
    Public ReadOnly DGV_Parametry As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False, .RowHeadersVisible = False, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}
    ''' <summary>
    ''' The buttons' DialogResult closes the modal window with OK or Cancel, and
    ''' TSMI_Parametry_Click saves only on OK.
    ''' </summary>
    Public ReadOnly Button_OK As New Button With {.Text = "OK", .DialogResult = DialogResult.OK}
    Public ReadOnly Button_Anuluj As New Button With {.Text = "Anuluj", .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Text = "Opcje"
        Dim Przyciski As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .FlowDirection = FlowDirection.RightToLeft, .Height = 35}
        Przyciski.Controls.AddRange({Button_Anuluj, Button_OK})
        DGV_Parametry.Columns.Add("Grupa", "Grupa")
        DGV_Parametry.Columns.Add("Nazwa", "Nazwa")
        DGV_Parametry.Columns.Add("Wartosc", "Wartość")
        ' Only Wartość is editable; Nazwa must stay as registered, since Zapisz uses it as the
        ' registry value name.
        DGV_Parametry.Columns("Grupa").ReadOnly = True
        DGV_Parametry.Columns("Nazwa").ReadOnly = True
        Controls.AddRange({DGV_Parametry, Przyciski})
        AcceptButton = Button_OK
        CancelButton = Button_Anuluj
    End Sub

    ''' <summary>A row for each registered parameter, by group, with the value saved now.</summary>
    Public Sub Wczytaj()
        ' The window is kept and loaded again at each opening, so without clearing the rows would
        ' repeat.
        DGV_Parametry.Rows.Clear()
        For Each Par In MyApp_Par_Dodatkowe.Lista.OrderBy(Function(p) p.Grupa)
            Dim Wiersz = DGV_Parametry.Rows(DGV_Parametry.Rows.Add(Par.Grupa, Par.Nazwa))
            If Par.Typ = JK_Struktury.MyApp_Par_Dodatkowe_Class.Par_Dodatkowy.MyApp_Par_Dodatkowe_Enum_Typ_Elementow.Lista_Rozwijalna Then
                Dim Lista As New DataGridViewComboBoxCell
                Lista.Items.AddRange(Par.Wartosci)
                Wiersz.Cells("Wartosc") = Lista
            End If
            Wiersz.Cells("Wartosc").Value = Rejestr_Odczytaj(Par.Nazwa).ToString
        Next
    End Sub

    Public Sub Zapisz()
        ' Commits the cell still being edited (say OK is pressed with Enter), or its new value
        ' would be lost.
        DGV_Parametry.EndEdit()
        For Each Wiersz As DataGridViewRow In DGV_Parametry.Rows
            ' & "" turns an empty cell's Nothing into "", so such a parameter is saved as an empty
            ' string.
            Rejestr_Zapisz(Wiersz.Cells("Nazwa").Value, Wiersz.Cells("Wartosc").Value & "")
        Next
    End Sub

End Class
