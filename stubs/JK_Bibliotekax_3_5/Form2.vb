' Stand-in for the configuration form of the library JK_Bibliotekax_3_5: the database connection that
' Ustal_Connection uses and the program's extra parameters (DGV_Par_Dodatkowe), saved with Rejestr_Zapisz.
Public Class Form2
    Inherits Form_Pusta

    Private Pola As New List(Of TextBox)
    Private DGV_Parametry As New DataGridView With {.Name = "DGV_Par_Dodatkowe", .Dock = DockStyle.Fill,
        .AllowUserToAddRows = False, .RowHeadersVisible = False, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}

    Public Sub New()
        Text = "Konfiguracja"
        Size = New Size(480, 420)
        StartPosition = FormStartPosition.CenterParent
        Dim Uklad As New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 2}
        For Each Par As String() In Par_Polaczenia
            Dim Pole As New TextBox With {.Name = "TextBox_" & Par(0), .Text = Rejestr_Odczytaj(Par(0), False),
                                          .Dock = DockStyle.Fill, .UseSystemPasswordChar = (Par(0) = "Haslo")}
            Uklad.Controls.Add(New Label With {.Text = Par(0), .AutoSize = True, .Anchor = AnchorStyles.Left})
            Uklad.Controls.Add(Pole)
            Uklad.RowStyles.Add(New RowStyle(SizeType.AutoSize))
            Pola.Add(Pole)
        Next
        DGV_Parametry.Columns.Add("Parametr", "Parametr")
        DGV_Parametry.Columns.Add("Wartosc", "Wartość")
        DGV_Parametry.Columns(0).ReadOnly = True
        For Each Par As String() In DGV_Par_Dodatkowe
            DGV_Parametry.Rows.Add(Par(0), Rejestr_Odczytaj(Par(0), False))
        Next
        Uklad.Controls.Add(DGV_Parametry)
        Uklad.SetColumnSpan(DGV_Parametry, 2)
        Uklad.RowStyles.Add(New RowStyle(SizeType.Percent, 100))
        Dim Button_Zapisz As New Button With {.Name = "Button_Zapisz", .Text = "Zapisz", .AutoSize = True}
        AddHandler Button_Zapisz.Click, AddressOf Zapisz
        Uklad.Controls.Add(Button_Zapisz)
        Controls.Add(Uklad)
        Uklad.BringToFront()
    End Sub

    Private Sub Zapisz(ByVal sender As Object, ByVal e As EventArgs)
        For i As Integer = 0 To Pola.Count - 1
            Rejestr_Zapisz(Par_Polaczenia(i)(0), Pola(i).Text, False)
        Next
        For Each Wiersz As DataGridViewRow In DGV_Parametry.Rows
            Rejestr_Zapisz(Wiersz.Cells(0).Value, CStr(Wiersz.Cells(1).Value), False)
        Next
        DialogResult = DialogResult.OK
    End Sub

End Class
