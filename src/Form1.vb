Imports System.IO
Imports JK_Bibliotekax_3_5

''' <summary>
''' Main window. Loads documents for the chosen filters into a grid, then writes the JPK_VAT(3) XML
''' file from that loaded list and records each exported document in JK_OPT2JPK3.
''' </summary>
Public Class Form1

    Dim JK_Progres As New JK_Bibliotekax_3_5.JK_Progres
    Public GenerujDokumenty_BLAD As Boolean = False

    Public _load As Boolean = True

    ''' <summary>
    ''' Result of the last Wczytaj_Dane. The export reads its rows from here, not from the database,
    ''' so filters changed after loading have no effect until the list is reloaded. This is why
    ''' every filter handler disables Button_Zapisz.
    ''' </summary>
    Dim _Dokumenty As New DataTable

    ''' <summary>
    ''' Lower date bound read from the registry in Form1_Load. Both load modes add it to the WHERE
    ''' clause next to the picker range, so documents before it never appear.
    ''' </summary>
    Dim Data_Od_Dokumentow As String = ""

    Public Sub New()
        'Ustawienia PRZED inicjalizacją komponentów->


        ' Wywołanie niezbędne do projektanta.
        InitializeComponent()

        DGV_Par_Dodatkowe = New ArrayList
        ' The entry name must match the registry key read in Form1_Load.
        DGV_Par_Dodatkowe.Add(New String() {"Eksportuj dokumenty od dnia", "2018-01-01"})

        'Ustawienia PO inicjalizacji komponentów->
        JK_Dodaj_Handler_MouseEnter_Leave(Me)
        _Wspolpraca_Z_Optima = True
        _Sprawdzac_Wersje = True

        _Bledy_Do_Komunikatu = False
        _Bledy_Do_Logu = True
        _Bledy_Do_Statusu = True

        Ustal_Connection(Me, True)

        ' Runs before any query that uses JK_OPT2JPK3, because the NEW, ALL and Check filters all
        ' refer to that table.
        Sprawdz_Tabele()

        ' Tag is read as a status flag. When it is False the process ends before the form is
        ' shown.
        If Me.Tag = False Then End

    End Sub

    ''' <summary>
    ''' Creates the export-tracking table only when it does not exist. Running it again does
    ''' nothing, and an existing table is not altered.
    ''' </summary>
    Public Sub Sprawdz_Tabele()
        Dim SQL As String = ""

        SQL += "SET ANSI_NULLS ON" & vbNewLine
        SQL += "SET QUOTED_IDENTIFIER ON" & vbNewLine
        SQL += "IF not EXISTS (SELECT * FROM sys.objects WHERE object_id = OBJECT_ID(N'[dbo].[JK_OPT2JPK3]') AND type in (N'U'))" & vbNewLine
        SQL += "CREATE TABLE [dbo].[JK_OPT2JPK3](" & vbNewLine
        SQL += "[JK_OPT2JPK3_ID] [int] IDENTITY(1,1) NOT NULL," & vbNewLine
        ' A row holds either a TraNag id (list mode) or a VatNag id (register mode). The other
        ' column is set to 0 by the INSERT in Zapisz_PLIK.
        SQL += "[JK_OPT2JPK3_TrNID] [int] NOT NULL," & vbNewLine
        SQL += "[JK_OPT2JPK3_VaNID] [int] NOT NULL," & vbNewLine
        SQL += "[JK_OPT2JPK3_Eksport] [bit] NOT NULL," & vbNewLine
        SQL += "[JK_OPT2JPK3_Data] [datetime] NULL," & vbNewLine
        SQL += "CONSTRAINT [PK_JK_OPT2JPK3] PRIMARY KEY CLUSTERED " & vbNewLine
        SQL += "(" & vbNewLine
        SQL += "[JK_OPT2JPK3_ID] Asc" & vbNewLine
        SQL += ") WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & vbNewLine
        SQL += ") ON [PRIMARY]" & vbNewLine

        Tabela_WykonajPolecenie(SQL, False, 0)

    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim _Czy_Wersja_Demo As Object = Module_JK_Licencja._Czy_Wersja_Demo

        JK_Status_Bar.Visible = True

        Rejestr_Zapisz("Parametry2", JK_Kr(JK_Kr(Now.ToString & 12345, True, ""), True, ""), False)
        Me.Text = "OPT 2 JPK(3) [" & _Licencja_Wersja & " ver." & My.Application.Info.Version.ToString & "]"

        ComboBox_Magazyny.DataSource = Tabela_Select("Mag_MagId, Mag_Symbol", "cdn.Magazyny", "Mag_NieAktywny = 0", "", False, 0)
        ComboBox_Magazyny.DisplayMember = "Mag_Symbol"
        ComboBox_Magazyny.ValueMember = "Mag_MagId"

        ' Default range is the whole current month. For a 30-day month this gives the 1st to the
        ' 30th: the next month's first day minus one day.
        DateTimePicker1.Value = Format(Now, "yyyy-MM-01")
        DateTimePicker2.Value = CDate(Format(Now, "yyyy-MM-01")).AddMonths(+1).AddDays(-1)

        ' In demo mode the range is forced to the 1st through the 10th of the start month. The
        ' picker handlers reapply this on every change.
        If Module_JK_Licencja._Czy_Wersja_Demo = True Then
            DateTimePicker1.Value = Format(DateTimePicker1.Value, "yyyy-MM-01")
            DateTimePicker2.Value = Format(DateTimePicker1.Value, "yyyy-MM-10")
            JK_Komunikat(0, 0, "", "||Wersja DEMO eksportuje dokumenty od pierwszego dnia miesiąca do dziesiątego (01 do 10)!", "", 0, "", 5, True, -1, DialogResult.OK)
        End If

        ' RadioButton_NEW is checked by default, so both columns start hidden.
        DGV_Dok.Columns("DGV_Dok_wyslij").Visible = False
        DGV_Dok.Columns("DGV_Dok_Eksport").Visible = False

        Data_Od_Dokumentow = Rejestr_Odczytaj("Eksportuj dokumenty od dnia", False).ToString.Trim

        ' Cleared only here. Until then the handlers below return at once, so setting the pickers
        ' above does not mark the list stale.
        _load = False
        TSL_Status.Visible = True
        TSL_Status.Text = ""
    End Sub

    Public Sub Konfiguracja_Call()
        Dim Form2 As Form2 = New Form2
        Form2.JK_Status_Bar.Visible = False
        Form2.ShowDialog(Me)

    End Sub

    Private Sub Button_Wczytaj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Wczytaj.Click
        Wczytaj_Dane()
        Button_Wczytaj.Image = My.Resources.Resources.PIORUN
        ' In Check mode export stays disabled until at least one row is ticked. DGV_Dok_CellClick
        ' turns it back on.
        Button_Zapisz.Enabled = IIf(RadioButton_Check.Checked = True, False, True)
        GroupBox5.ForeColor = Color.Black
        GroupBox5.Text = "Dokumenty"
    End Sub

    Private Sub DateTimePicker1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        If _load Then Exit Sub

        ' Same demo clamp as in Form1_Load.
        If _Czy_Wersja_Demo = True Then
            DateTimePicker1.Value = Format(DateTimePicker1.Value, "yyyy-MM-01")
            DateTimePicker2.Value = Format(DateTimePicker1.Value, "yyyy-MM-10")
        End If

        ' An end date before the start date is moved up to the start date. The range is never
        ' reversed.
        If DateTimePicker1.Value > DateTimePicker2.Value Then DateTimePicker2.Value = DateTimePicker1.Value

        ' Marks the grid stale. Export stays disabled until Wczytaj_Dane runs again with the new
        ' filters.
        GroupBox5.ForeColor = Color.Red
        GroupBox5.Text = "! Odśwież dokumenty !"
        Button_Wczytaj.Image = My.Resources.POPRUN_WYKRZYKNIK
        Button_Zapisz.Enabled = False
    End Sub

    Private Sub DateTimePicker2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker2.ValueChanged
        If _load Then Exit Sub

        If _Czy_Wersja_Demo = True Then
            DateTimePicker1.Value = Format(DateTimePicker1.Value, "yyyy-MM-01")
            DateTimePicker2.Value = Format(DateTimePicker1.Value, "yyyy-MM-10")
        End If

        If DateTimePicker1.Value > DateTimePicker2.Value Then DateTimePicker2.Value = DateTimePicker1.Value

        GroupBox5.ForeColor = Color.Red
        GroupBox5.Text = "! Odśwież dokumenty !"
        Button_Wczytaj.Image = My.Resources.POPRUN_WYKRZYKNIK
        Button_Zapisz.Enabled = False
    End Sub

    Private Sub RadioButton_Magazyn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_Magazyn.CheckedChanged
        If _load Then Exit Sub

        ' ComboBox_Magazyny is enabled only for the single-warehouse option.
        ' RadioButton_Magazyn_ALL disables it.
        If RadioButton_Magazyn.Checked = True Then ComboBox_Magazyny.Enabled = True

        GroupBox5.ForeColor = Color.Red
        GroupBox5.Text = "! Odśwież dokumenty !"
        Button_Wczytaj.Image = My.Resources.POPRUN_WYKRZYKNIK
        Button_Zapisz.Enabled = False
    End Sub

    Private Sub ComboBox_Magazyny_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_Magazyny.SelectedIndexChanged
        If _load Then Exit Sub

        GroupBox5.ForeColor = Color.Red
        GroupBox5.Text = "! Odśwież dokumenty !"
        Button_Wczytaj.Image = My.Resources.POPRUN_WYKRZYKNIK
        Button_Zapisz.Enabled = False
    End Sub

    Private Sub RadioButton_Magazyn_ALL_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_Magazyn_ALL.CheckedChanged
        If _load Then Exit Sub

        If RadioButton_Magazyn_ALL.Checked = True Then ComboBox_Magazyny.Enabled = False

        GroupBox5.ForeColor = Color.Red
        GroupBox5.Text = "! Odśwież dokumenty !"
        Button_Wczytaj.Image = My.Resources.POPRUN_WYKRZYKNIK
        Button_Zapisz.Enabled = False
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_NEW.CheckedChanged
        If _load Then Exit Sub

        DGV_Dok.Columns("DGV_Dok_wyslij").Visible = False
        DGV_Dok.Columns("DGV_Dok_Eksport").Visible = False

        GroupBox5.ForeColor = Color.Red
        GroupBox5.Text = "! Odśwież dokumenty !"
        Button_Wczytaj.Image = My.Resources.POPRUN_WYKRZYKNIK
        Button_Zapisz.Enabled = False
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_ALL.CheckedChanged
        If _load Then Exit Sub

        ' The Eksport column comes from the exists() flag that ALL and Check add to the SELECT.
        ' NEW filters those documents out, so there the column is hidden.
        DGV_Dok.Columns("DGV_Dok_wyslij").Visible = False
        DGV_Dok.Columns("DGV_Dok_Eksport").Visible = True

        GroupBox5.ForeColor = Color.Red
        GroupBox5.Text = "! Odśwież dokumenty !"
        Button_Wczytaj.Image = My.Resources.POPRUN_WYKRZYKNIK
        Button_Zapisz.Enabled = False

    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_Check.CheckedChanged
        If _load Then Exit Sub

        DGV_Dok.Columns("DGV_Dok_wyslij").Visible = True
        DGV_Dok.Columns("DGV_Dok_Eksport").Visible = True

        GroupBox5.ForeColor = Color.Red
        GroupBox5.Text = "! Odśwież dokumenty !"
        Button_Wczytaj.Image = My.Resources.POPRUN_WYKRZYKNIK
        Button_Zapisz.Enabled = False
    End Sub


    Private Sub CheckBox_FS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_FS.CheckedChanged
        If _load Then Exit Sub

        GroupBox5.ForeColor = Color.Red
        GroupBox5.Text = "! Odśwież dokumenty !"
        Button_Wczytaj.Image = My.Resources.POPRUN_WYKRZYKNIK
        Button_Zapisz.Enabled = False
    End Sub


    Private Sub CheckBox_FSkor_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_FSkor.CheckedChanged
        If _load Then Exit Sub

        GroupBox5.ForeColor = Color.Red
        GroupBox5.Text = "! Odśwież dokumenty !"
        Button_Wczytaj.Image = My.Resources.POPRUN_WYKRZYKNIK
        Button_Zapisz.Enabled = False
    End Sub

    Private Sub CheckBox_PA_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_PA.CheckedChanged
        If _load Then Exit Sub

        GroupBox5.ForeColor = Color.Red
        GroupBox5.Text = "! Odśwież dokumenty !"
        Button_Wczytaj.Image = My.Resources.POPRUN_WYKRZYKNIK
        Button_Zapisz.Enabled = False
    End Sub

    Private Sub CheckBox_PAkor_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_PAkor.CheckedChanged
        If _load Then Exit Sub

        GroupBox5.ForeColor = Color.Red
        GroupBox5.Text = "! Odśwież dokumenty !"
        Button_Wczytaj.Image = My.Resources.POPRUN_WYKRZYKNIK
        Button_Zapisz.Enabled = False
    End Sub

    Private Sub CheckBox_FZ_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_FZ.CheckedChanged
        If _load Then Exit Sub

        GroupBox5.ForeColor = Color.Red
        GroupBox5.Text = "! Odśwież dokumenty !"
        Button_Wczytaj.Image = My.Resources.POPRUN_WYKRZYKNIK
        Button_Zapisz.Enabled = False
    End Sub

    Private Sub CheckBox_FZkor_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_FZkor.CheckedChanged
        If _load Then Exit Sub

        GroupBox5.ForeColor = Color.Red
        GroupBox5.Text = "! Odśwież dokumenty !"
        Button_Wczytaj.Image = My.Resources.POPRUN_WYKRZYKNIK
        Button_Zapisz.Enabled = False
    End Sub

    Private Sub CheckBox_rVAT_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_rVAT.CheckedChanged
        If _load Then Exit Sub

        GroupBox5.ForeColor = Color.Red
        GroupBox5.Text = "! Odśwież dokumenty !"
        Button_Wczytaj.Image = My.Resources.POPRUN_WYKRZYKNIK
        Button_Zapisz.Enabled = False
    End Sub

    Private Sub DGV_Dok_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV_Dok.CellClick
        If e.RowIndex >= 0 Then
            If e.ColumnIndex = DGV_Dok.Columns("DGV_Dok_wyslij").Index Then
                ' The grid's EditMode is EditProgrammatically, so a click does not tick the box
                ' itself. The value is flipped here.
                DGV_Dok.Rows(e.RowIndex).Cells("DGV_Dok_wyslij").Value = Not DGV_Dok.Rows(e.RowIndex).Cells("DGV_Dok_wyslij").Value
            End If
        End If

        If RadioButton_Check.Checked = True Then
            Dim x As Integer = 0

            For Each DR As DataGridViewRow In DGV_Dok.Rows
                ' An unticked cell may hold Nothing. In VB that converts to False, so it is not
                ' counted.
                If DR.Cells("DGV_Dok_wyslij").Value Then x += 1
            Next

            Button_Zapisz.Text = "Rozpocznij eksport do pliku JPK(3) (zaznaczonych dokumentów: " & x & ")"
            Button_Zapisz.Enabled = If(x > 0, True, False)
        End If
    End Sub

    Private Sub Button_Zapisz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Zapisz.Click
        Zapisz_PLIK()
    End Sub


#Region "METODY"

    ''' <summary>
    ''' Builds the query from the current filters and binds the result to the grid. List mode reads
    ''' CDN.TraNag; register mode reads CDN.VatNag with columns aliased to the TrN_ names.
    ''' </summary>
    Private Sub Wczytaj_Dane()
        Dim SQL_Select As String = ""
        Dim SQL_From As String = ""
        Dim SQL_Where As String = ""

        If RadioButton_Lista.Checked = True Then
            SQL_Select = "TrN_TypDokumentu, TrN_PodID, TrN_ZwrId, TrN_Export, TrN_TrNID, TrN_TypDokumentu, TrN_NumerPelny, TrN_DataDok, TrN_DataWys, " & _
            " TrN_DataOpe, TrN_NumerObcy, TrN_DataKur, TrN_Korekta, TrN_PodNazwa1, " & _
            " TrN_PodNazwa2, TrN_PodNazwa3, TrN_PodKraj, TrN_PodWojewodztwo, TrN_PodPowiat, " & _
            " TrN_PodGmina, TrN_PodUlica, TrN_PodNrDomu, TrN_PodNrLokalu, TrN_PodMiasto, " & _
            " TrN_PodKodPocztowy, TrN_PodPoczta, TrN_PodAdres2, TrN_PodNipKraj, TrN_PodNipE, CDN.FormyPlatnosci.FPl_Nazwa, TrN_Termin, TrN_RazemNetto, TrN_RazemVAT, TrN_RazemBrutto, " & _
            " TrN_RazemNettoWal, TrN_RazemVATWal, TrN_RazemBruttoWal, case when TrN_Waluta = '' then 'PLN' else TrN_Waluta end as TrN_Waluta, TrN_KursL, TrN_KursM, TrN_TypNB, Mag_Symbol"
            ' With rVAT ticked, the inner join keeps only documents that have a VatNag row.
            SQL_From = " CDN.TraNag INNER JOIN CDN.FormyPlatnosci ON CDN.TraNag.TrN_FPlId = CDN.FormyPlatnosci.FPl_FPlId INNER JOIN CDN.Magazyny ON CDN.TraNag.TrN_MagZrdId = CDN.Magazyny.Mag_MagId " & IIf(CheckBox_rVAT.Checked = True, " INNER JOIN CDN.VatNag ON CDN.TraNag.TrN_TrNID = CDN.VatNag.VaN_TrnID ", "")
            ' Only documents with TrN_Bufor = 0 are taken. The registry date is quoted with
            ' doubled apostrophes.
            SQL_Where = "(TrN_DataDok >= '" & Data_Od_Dokumentow.Replace("'", "''") & "') and (CDN.TraNag.TrN_Bufor = 0) and (TrN_DataDok BETWEEN '" & Format(DateTimePicker1.Value, "yyyy-MM-dd") & "' and '" & Format(DateTimePicker2.Value, "yyyy-MM-dd") & "' )"

            'co rodzaj dokumentu...
            Dim SQL__Where_RODZAJ As String = ""
            '"FS", "FSkor", "PA", "PAkor", "FZ", "FZkor"
            If CheckBox_FS.Checked = True Then SQL__Where_RODZAJ = JK_Czy_Puste(SQL__Where_RODZAJ, " or ", True) & " ( (CDN.TraNag.TrN_TypDokumentu = 302) AND (TrN_Korekta = 0 ) ) "
            If CheckBox_FSkor.Checked = True Then SQL__Where_RODZAJ = JK_Czy_Puste(SQL__Where_RODZAJ, " or ", True) & " ( (CDN.TraNag.TrN_TypDokumentu = 302) AND (TrN_Korekta <> 0 ) ) "
            If CheckBox_PA.Checked = True Then SQL__Where_RODZAJ = JK_Czy_Puste(SQL__Where_RODZAJ, " or ", True) & " ( (CDN.TraNag.TrN_TypDokumentu = 305) AND (TrN_Korekta = 0 ) ) "
            If CheckBox_PAkor.Checked = True Then SQL__Where_RODZAJ = JK_Czy_Puste(SQL__Where_RODZAJ, " or ", True) & " ( (CDN.TraNag.TrN_TypDokumentu = 305) AND (TrN_Korekta <> 0 ) ) "
            If CheckBox_FZ.Checked = True Then SQL__Where_RODZAJ = JK_Czy_Puste(SQL__Where_RODZAJ, " or ", True) & " ( (CDN.TraNag.TrN_TypDokumentu = 301) AND (TrN_Korekta = 0 ) ) "
            If CheckBox_FZkor.Checked = True Then SQL__Where_RODZAJ = JK_Czy_Puste(SQL__Where_RODZAJ, " or ", True) & " ( (CDN.TraNag.TrN_TypDokumentu = 301) AND (TrN_Korekta <> 0 ) ) "

            If SQL__Where_RODZAJ.Trim <> "" Then SQL_Where = JK_Czy_Puste(SQL_Where, " and ", True) & " ( " & SQL__Where_RODZAJ & " ) "


            Dim SQL__Where_MAGAZYN As String = ""
            If RadioButton_Magazyn.Checked = True Then SQL__Where_MAGAZYN = " ( TrN_MagZrdId = " & ComboBox_Magazyny.SelectedValue & " ) "

            If SQL__Where_MAGAZYN.Trim <> "" Then SQL_Where = JK_Czy_Puste(SQL_Where, " and ", True) & " ( " & SQL__Where_MAGAZYN & " ) "

            Dim SQL_NEW As String = ""
            If RadioButton_NEW.Checked = True Then
                ' NEW drops documents that already have a JK_OPT2JPK3 row. Check and ALL keep them
                ' and add an Eksport flag column instead.
                SQL_NEW = " ( not exists(SELECT JK_OPT2JPK3_ID FROM JK_OPT2JPK3 WHERE (JK_OPT2JPK3_TrNID = TrN_TrNID)) ) "
            ElseIf RadioButton_Check.Checked = True Then
                SQL_Select &= " , ( case when exists(SELECT JK_OPT2JPK3_ID FROM JK_OPT2JPK3 WHERE (JK_OPT2JPK3_TrNID = TrN_TrNID)) then 1 else 0 end ) as  Eksport "
            ElseIf RadioButton_ALL.Checked Then
                SQL_Select &= " , ( case when exists(SELECT JK_OPT2JPK3_ID FROM JK_OPT2JPK3 WHERE (JK_OPT2JPK3_TrNID = TrN_TrNID)) then 1 else 0 end ) as  Eksport "
            End If

            If SQL_NEW.Trim <> "" Then SQL_Where = JK_Czy_Puste(SQL_Where, " and ", True) & " ( " & SQL_NEW & " ) "

            ' Always added in list mode, whatever the other filters.
            SQL_Where = JK_Czy_Puste(SQL_Where, " and ", True) & " ( CDN.TraNag.TrN_Export = 0 ) "

        Else

            ' Aliases let the grid binding and the export loops use one set of names for both
            ' sources. VaN_Typ 1 becomes 301 and goes to the purchase section; any other type
            ' becomes 302 and goes to sales.
            SQL_Select = "case when VaN_Typ = 1 then 301 else 302 end as TrN_TypDokumentu, VaN_PodID as TrN_PodID, VaN_VaNID as TrN_TrNID, VaN_Dokument as TrN_NumerPelny, VaN_DataOpe as TrN_DataDok, VaN_DataWys as TrN_DataWys,"
            SQL_Select &= " VaN_DataOpe as TrN_DataOpe, VaN_Dokument as TrN_NumerObcy, VaN_DataKur as TrN_DataKur, VaN_Korekta as TrN_Korekta, VaN_KntNazwa1 as TrN_PodNazwa1, " & _
            " VaN_KntNazwa2 as TrN_PodNazwa2, VaN_KntNazwa3 as TrN_PodNazwa3, VaN_KntKraj as TrN_PodKraj,"
            SQL_Select &= " VaN_KntWojewodztwo as TrN_PodWojewodztwo, VaN_KntPowiat as TrN_PodPowiat, VaN_KntGmina as TrN_PodGmina, VaN_KntUlica as TrN_PodUlica, VaN_KntNrDomu as TrN_PodNrDomu, VaN_KntNrLokalu as TrN_PodNrLokalu, VaN_KntMiasto as TrN_PodMiasto,"
            SQL_Select &= " VaN_KntKodPocztowy as TrN_PodKodPocztowy, VaN_KntPoczta as TrN_PodPoczta, VaN_KntAdres2 as TrN_PodAdres2, VaN_KntNipKraj as TrN_PodNipKraj, VaN_KntNipE as TrN_PodNipE, CDN.FormyPlatnosci.FPl_Nazwa, VaN_Termin as TrN_Termin,"
            SQL_Select &= " VaN_RazemNetto as TrN_RazemNetto, VaN_RazemVAT as TrN_RazemVAT, VaN_RazemBrutto as TrN_RazemBrutto, " & _
            " VaN_RazemBruttoWal as TrN_RazemBruttoWal,"
            SQL_Select &= " case when VaN_Waluta = '' then 'PLN' else VaN_Waluta end as TrN_Waluta, VaN_KursL as TrN_KursL, VaN_KursM as TrN_KursM "
            SQL_From = " CDN.VatNag INNER JOIN CDN.FormyPlatnosci ON CDN.VatNag.VaN_FplID = CDN.FormyPlatnosci.FPl_FPlId "
            SQL_Where = "(VaN_DataOpe >= '" & Data_Od_Dokumentow.Replace("'", "''") & "') and (VaN_RozliczacVat7 = 1) and (VaN_DataOpe BETWEEN '" & Format(DateTimePicker1.Value, "yyyy-MM-dd") & "' and '" & Format(DateTimePicker2.Value, "yyyy-MM-dd") & "' )"

            Dim SQL__Where_RODZAJ As String = ""

            If CheckBox_VATS.Checked = True Then SQL__Where_RODZAJ = JK_Czy_Puste(SQL__Where_RODZAJ, " or ", True) & " (VaN_Typ = 2) "
            If CheckBox_VATZ.Checked = True Then SQL__Where_RODZAJ = JK_Czy_Puste(SQL__Where_RODZAJ, " or ", True) & " (VaN_Typ = 1) "

            If SQL__Where_RODZAJ.Trim <> "" Then SQL_Where = JK_Czy_Puste(SQL_Where, " and ", True) & " ( " & SQL__Where_RODZAJ & " ) "

            Dim SQL_NEW As String = ""
            If RadioButton_NEW.Checked = True Then
                ' Register rows are matched on the VaNID column, list rows on TrNID. The two modes
                ' track exports separately.
                SQL_NEW = " ( not exists(SELECT JK_OPT2JPK3_ID FROM JK_OPT2JPK3 WHERE (JK_OPT2JPK3_VaNID = VaN_VaNID)) ) "
            ElseIf RadioButton_Check.Checked = True Then
                SQL_Select &= " , ( case when exists(SELECT JK_OPT2JPK3_ID FROM JK_OPT2JPK3 WHERE (JK_OPT2JPK3_VaNID = VaN_VaNID)) then 1 else 0 end ) as  Eksport "
            ElseIf RadioButton_ALL.Checked Then
                SQL_Select &= " , ( case when exists(SELECT JK_OPT2JPK3_ID FROM JK_OPT2JPK3 WHERE (JK_OPT2JPK3_VaNID = VaN_VaNID)) then 1 else 0 end ) as  Eksport "
            End If

            If SQL_NEW.Trim <> "" Then SQL_Where = JK_Czy_Puste(SQL_Where, " and ", True) & " ( " & SQL_NEW & " ) "

        End If


        ' Results are ordered by document type.
        _Dokumenty = Tabela_Select(SQL_Select, SQL_From, SQL_Where, "TrN_TypDokumentu", False, 0)
        Button_Zapisz.Text = "Rozpocznij eksport do pliku JPK(3) (dokumentów: " & _Dokumenty.Rows.Count & ")"
        ' Only the designer columns are shown. Extra SELECT columns stay in _Dokumenty for the
        ' export.
        DGV_Dok.AutoGenerateColumns = False
        DGV_Dok.DataSource = _Dokumenty

    End Sub


    ''' <summary>
    ''' Writes the JPK XML file for the loaded documents into a chosen folder. Sales rows and their
    ''' control block come first, then purchase rows and theirs. Each processed document is also
    ''' inserted into JK_OPT2JPK3.
    ''' </summary>
    Private Sub Zapisz_PLIK()
        Dim Podmiot_NIP As String = ""
        Dim Podmiot_PelnaNazwa As String = ""
        Dim Podmiot_Nazwa As String = ""
        Dim Podmiot_AdresKorespondencyjny_Miasto As String = ""
        Dim Podmiot_AdresKorespondencyjny_KodPocztowy As String = ""
        Dim Podmiot_AdresKorespondencyjny_Poczta As String = ""


        ' Ordered by Fir_Numer so multi-part values are joined in key order. 1156 and 1157 become
        ' the name; 1149 to 1151 are joined into Podmiot_AdresKorespondencyjny_Poczta. Each part
        ' gets a trailing space, which is trimmed where the name is written.
        Dim tabfir As DataTable = Tabela_Select("Fir_Numer, Fir_Wartosc", "CDN.Firma", "Fir_Numer in (1101,1119,1156, 1157,1152,1153,1149, 1150, 1151)", "Fir_Numer", False, 0)
        For Each RParam As DataRow In tabfir.Rows
            Select Case RParam("Fir_Numer")
                Case 1101 'NIP
                    Podmiot_NIP = RParam("Fir_Wartosc")
                Case 1119 'Pełna nazwa
                    Podmiot_PelnaNazwa = RParam("Fir_Wartosc")
                Case 1156, 1157
                    Podmiot_Nazwa = Podmiot_Nazwa & RParam("Fir_Wartosc") & " "
                Case 1152 'Miasto
                    Podmiot_AdresKorespondencyjny_Miasto = RParam("Fir_Wartosc")
                Case 1153 'Kod pocztowy
                    Podmiot_AdresKorespondencyjny_KodPocztowy = RParam("Fir_Wartosc")
                Case 1149, 1150, 1151
                    Podmiot_AdresKorespondencyjny_Poczta = Podmiot_AdresKorespondencyjny_Poczta & RParam("Fir_Wartosc") & " "
            End Select
        Next

        '------------
        Dim Sel_Mag_Symbol As String = ComboBox_Magazyny.Text
        ' Defaults used when all warehouses are selected.
        Dim Sel_Mag_Rejestr As String = "All"
        Dim Sel_Mag_Nazwa As String = "Wszystkie magazyny"
        '--------------------------------
        Dim eksport_ID As String = ""
        If RadioButton_Check.Checked = True Then
            For Each DR As DataGridViewRow In DGV_Dok.Rows
                If DR.Cells("DGV_Dok_wyslij").Value = True Then
                    ' DGV_Dok_ID is bound to trn_trnid. In register mode that alias holds
                    ' VaN_VaNID, so the list contains VatNag ids. It is filled only in Check mode;
                    ' empty means every loaded row.
                    eksport_ID = JK_Czy_Puste(eksport_ID, ",", True) & DR.Cells("DGV_Dok_ID").Value
                End If
            Next
        End If
        '--------------------------------
        Dim Dokumenty() As DataRow

        If RadioButton_Lista.Checked = True Then
            If RadioButton_Magazyn_ALL.Checked = True Then
                ' In the all-warehouses case, rows with an empty Mag_Symbol are left out.
                Dokumenty = _Dokumenty.Select("Mag_Symbol <> ''" & IIf(eksport_ID.Trim <> "", " and Trn_TrnID in (" & eksport_ID & ")", ""))
                Sel_Mag_Symbol = "Wszystkie"
            Else
                Dokumenty = _Dokumenty.Select("Mag_Symbol = '" & Sel_Mag_Symbol.Replace("'", "''") & "'" & IIf(eksport_ID.Trim <> "", " and Trn_TrnID in (" & eksport_ID & ")", ""))
                Dim t As DataTable = Tabela_Select("Mag_Rejestr, Mag_Nazwa", "cdn.Magazyny", "Mag_Symbol = '" & Sel_Mag_Symbol.Replace("'", "''") & "'", "", False, 0)
                ' Assumes the selected symbol exists in cdn.Magazyny. Rows(0) throws when the
                ' lookup returns nothing.
                Sel_Mag_Rejestr = t.Rows(0)("Mag_Rejestr")
                Sel_Mag_Nazwa = t.Rows(0)("Mag_Nazwa")
            End If
        Else
            If eksport_ID.Trim <> "" Then
                Dokumenty = _Dokumenty.Select("Trn_TrnID in (" & eksport_ID & ")")
            Else
                Dokumenty = _Dokumenty.Select()
            End If
        End If

        '--------------------------------
        Dim Data_od As String = Format(DateTimePicker1.Value, "yyyy-MM-dd")
        Dim Data_do As String = Format(DateTimePicker2.Value, "yyyy-MM-dd")


        Dim NazwaProgramu As String = My.Application.Info.AssemblyName & "_v" & My.Application.Info.Version.ToString


        Dim Folder As New FolderBrowserDialog

        ' On Cancel nothing is written and no rows are recorded.
        If Folder.ShowDialog = Windows.Forms.DialogResult.OK Then

            ' The loops call Application.DoEvents, so the form is disabled to stop filter changes
            ' during the export.
            Me.Enabled = False

            JK_Progres.Label.Text = "Eksport dokumentów..."
            JK_Progres_Pokaz_Center_Form(Me, JK_Progres)

            Dim _enkodowanie = System.Text.Encoding.GetEncoding("UTF-8")

            ' Colons are not allowed in Windows file names, so the time uses dashes. The warehouse
            ' symbol and timestamp keep each export file name distinct.
            Dim drw_header As TextWriter = New StreamWriter(JK_LastChar(Folder.SelectedPath, "\") & "Eksport z Optimy (" & Sel_Mag_Symbol & ") dnia " & Format(Now, "yyy-MM-dd HH-mm-ss") & ".xml".ToString, False, _enkodowanie)

            ' The declared encoding matches the _enkodowanie writer.
            drw_header.WriteLine("<?xml version=" & Chr(34) & "1.0" & Chr(34) & " encoding=" & Chr(34) & "UTF-8" & Chr(34) & "?>")
            drw_header.WriteLine("<tns:JPK xmlns:xsi=" & Chr(34) & "http://www.w3.org/2001/XMLSchema-instance" & Chr(34) & " xmlns:tns=" & Chr(34) & "http://jpk.mf.gov.pl/wzor/2017/11/13/1113/" & Chr(34) & " xmlns:etd=" & Chr(34) & "http://crd.gov.pl/xml/schematy/dziedzinowe/mf/2016/01/25/eD/DefinicjeTypy/" & Chr(34) & ">")
            drw_header.WriteLine("<tns:Naglowek>")
            drw_header.WriteLine("<tns:KodFormularza wersjaSchemy=" & Chr(34) & "1-1" & Chr(34) & " kodSystemowy=" & Chr(34) & "JPK_VAT (3)" & Chr(34) & ">JPK_VAT</tns:KodFormularza>")
            drw_header.WriteLine("<tns:WariantFormularza>3</tns:WariantFormularza>")
            drw_header.WriteLine("<tns:CelZlozenia>0</tns:CelZlozenia>")
            drw_header.WriteLine("<tns:DataWytworzeniaJPK>" & Format(Now, "yyyy-MM-ddTHH:mm:ss") & "</tns:DataWytworzeniaJPK>")
            drw_header.WriteLine("<tns:DataOd>" & Data_od & "</tns:DataOd>")
            drw_header.WriteLine("<tns:DataDo>" & Data_do & "</tns:DataDo>")
            drw_header.WriteLine("<tns:NazwaSystemu>Comarch ERP Optima (" & NazwaProgramu & ")</tns:NazwaSystemu>")
            drw_header.WriteLine("</tns:Naglowek>")

            drw_header.WriteLine("<tns:Podmiot1>")
            ' Spaces and dashes are stripped from the NIP.
            drw_header.WriteLine("<tns:NIP>" & Podmiot_NIP.ToString.Replace(" ", "").Replace("-", "") & "</tns:NIP>")
            drw_header.WriteLine("<tns:PelnaNazwa>" & Podmiot_Nazwa.Trim & "</tns:PelnaNazwa>")
            drw_header.WriteLine("</tns:Podmiot1>")



            Dim Licznik As Integer = 0
            Dim Licznik_TrE_rabat As Double = 0

            Dim LicznikZ As Integer = 0
            Dim Licznik_VaT_rabat As Double = 0

            Dim _dt_ As New DataTable
            For Each dR As DataRow In Dokumenty
                ' Every type except 301 is written as a sales row, including the corrections and
                ' the PA types.
                If dR("TrN_TypDokumentu") <> 301 Then
                    JK_Progres.Label.Text = "Eksport dokumentu: " & dR("TrN_NumerPelny")
                    Application.DoEvents()

                    Licznik += 1
                    drw_header.WriteLine("<tns:SprzedazWiersz>")
                    drw_header.WriteLine("<tns:LpSprzedazy>" & Licznik & "</tns:LpSprzedazy>")
                    ' An empty contractor NIP, after stripping spaces and dashes, is written as
                    ' "brak".
                    drw_header.WriteLine("<tns:NrKontrahenta>" & IIf(dR("TrN_PodNipE").ToString.Replace(" ", "").Replace("-", "").Trim = "", "brak", dR("TrN_PodNipE").ToString.Replace(" ", "").Replace("-", "").Trim) & "</tns:NrKontrahenta>")
                    drw_header.WriteLine("<tns:NazwaKontrahenta>" & (dR("TrN_PodNazwa1") & " " & dR("TrN_PodNazwa2") & " " & dR("TrN_PodNazwa3")).trim & "</tns:NazwaKontrahenta>")
                    drw_header.WriteLine("<tns:AdresKontrahenta>" & dR("TrN_PodKodPocztowy").ToString.Trim & " " & dR("TrN_PodMiasto").ToString.Trim & "," & (dR("TrN_PodUlica") & " " & dR("TrN_PodNrDomu") & IIf(dR("TrN_PodNrLokalu").ToString.Trim <> "", " \ " & dR("TrN_PodNrLokalu"), "")).trim & "</tns:AdresKontrahenta>")
                    drw_header.WriteLine("<tns:DowodSprzedazy>" & dR("TrN_NumerPelny") & "</tns:DowodSprzedazy>")
                    drw_header.WriteLine("<tns:DataWystawienia>" & Format(dR("TrN_DataWys"), "yyyy-MM-dd") & "</tns:DataWystawienia>")
                    drw_header.WriteLine("<tns:DataSprzedazy>" & Format(dR("TrN_DataOpe"), "yyyy-MM-dd") & "</tns:DataSprzedazy>")

                    If RadioButton_Lista.Checked = True Then
                        ' One row per VAT rate for this document. List mode sums TraElem; register
                        ' mode sums VatTab, with VaT_Stawka aliased to TrE_Stawka.
                        _dt_ = Tabela_Select("TrE_Stawka, SUM(TrE_WartoscNetto) AS TrE_WartoscNetto, SUM(TrE_WartoscBrutto) AS TrE_WartoscBrutto", "CDN.TraElem", "(TrE_TrNId = " & dR("TrN_TrNID") & ") GROUP BY TrE_Stawka", "", False, 0)
                    Else
                        _dt_ = Tabela_Select("VaT_Stawka as TrE_Stawka, SUM(VaT_Netto) AS TrE_WartoscNetto, SUM(VaT_Netto + VaT_Vat) AS TrE_WartoscBrutto", "CDN.VatTab ", "(VaT_VaNId = " & dR("TrN_TrNID") & ") GROUP BY VaT_Stawka", "", False, 0)
                    End If

                    For Each d As DataRow In _dt_.Rows
                        ' The rate picks the K field pair: 0 gives K_13 only, 5 gives K_15/K_16, 7
                        ' or 8 gives K_17/K_18, 22 or 23 gives K_19/K_20. Other rates write
                        ' nothing. Tax is gross minus net: 100 net and 123 gross give 23.
                        Select Case CInt(d("TrE_Stawka"))
                            Case 0
                                ' Commas are turned into dots because the XML needs a dot decimal
                                ' separator, while ToString follows the current culture. For
                                ' example, "123,45" becomes "123.45".
                                drw_header.WriteLine("<tns:K_13>" & d("TrE_WartoscNetto").ToString.Replace(",", ".") & "</tns:K_13>")
                            Case 5
                                drw_header.WriteLine("<tns:K_15>" & d("TrE_WartoscNetto").ToString.Replace(",", ".") & "</tns:K_15>")
                                drw_header.WriteLine("<tns:K_16>" & (d("TrE_WartoscBrutto") - d("TrE_WartoscNetto")).ToString.Replace(",", ".") & "</tns:K_16>")
                            Case 7, 8
                                drw_header.WriteLine("<tns:K_17>" & d("TrE_WartoscNetto").ToString.Replace(",", ".") & "</tns:K_17>")
                                drw_header.WriteLine("<tns:K_18>" & (d("TrE_WartoscBrutto") - d("TrE_WartoscNetto")).ToString.Replace(",", ".") & "</tns:K_18>")
                            Case 22, 23
                                drw_header.WriteLine("<tns:K_19>" & d("TrE_WartoscNetto").ToString.Replace(",", ".") & "</tns:K_19>")
                                drw_header.WriteLine("<tns:K_20>" & (d("TrE_WartoscBrutto") - d("TrE_WartoscNetto")).ToString.Replace(",", ".") & "</tns:K_20>")
                        End Select

                    Next

                    ' The header gross minus net is summed over the sales rows written and becomes
                    ' PodatekNalezny. Two documents with 23 and 8 tax give 31.
                    Licznik_TrE_rabat += dR("TrN_RazemBrutto") - dR("TrN_RazemNetto")

                    drw_header.WriteLine("</tns:SprzedazWiersz>")
                End If
                ' The writer is flushed before the document is recorded in the database.
                drw_header.Flush()

                Tabela_WykonajPolecenie("INSERT INTO JK_OPT2JPK3 (JK_OPT2JPK3_TrNID, JK_OPT2JPK3_VaNID, JK_OPT2JPK3_Eksport, JK_OPT2JPK3_Data) VALUES (" & IIf(RadioButton_Lista.Checked = True, dR("TrN_TrNID") & ",0", "0," & dR("TrN_TrNID")) & ",1,getdate())", False, 0)
            Next

            ' A control block is written only when at least one row of that kind was written.
            If Licznik > 0 Then
                drw_header.WriteLine("<tns:SprzedazCtrl>")
                drw_header.WriteLine("<tns:LiczbaWierszySprzedazy>" & Licznik & "</tns:LiczbaWierszySprzedazy>")
                drw_header.WriteLine("<tns:PodatekNalezny>" & Licznik_TrE_rabat.ToString.Replace(",", ".") & "</tns:PodatekNalezny>")
                drw_header.WriteLine("</tns:SprzedazCtrl>")
            End If

            ' A second pass over the same rows, so no purchase row comes before the sales control
            ' block.
            For Each dR As DataRow In Dokumenty
                If dR("TrN_TypDokumentu") = 301 Then
                    JK_Progres.Label.Text = "Eksport dokumentu: " & dR("TrN_NumerPelny")
                    Application.DoEvents()
                    LicznikZ += 1
                    drw_header.WriteLine("<tns:ZakupWiersz>")
                    drw_header.WriteLine("<tns:LpZakupu>" & LicznikZ & "</tns:LpZakupu>")
                    drw_header.WriteLine("<tns:NrDostawcy>" & IIf(dR("TrN_PodNipE").ToString.Replace(" ", "").Replace("-", "").Trim = "", "brak", dR("TrN_PodNipE").ToString.Replace(" ", "").Replace("-", "").Trim) & "</tns:NrDostawcy>")
                    drw_header.WriteLine("<tns:NazwaDostawcy>" & (dR("TrN_PodNazwa1") & " " & dR("TrN_PodNazwa2") & " " & dR("TrN_PodNazwa3")).trim & "</tns:NazwaDostawcy>")
                    drw_header.WriteLine("<tns:AdresDostawcy>" & dR("TrN_PodKodPocztowy").ToString.Trim & " " & dR("TrN_PodMiasto").ToString.Trim & "," & (dR("TrN_PodUlica") & " " & dR("TrN_PodNrDomu") & IIf(dR("TrN_PodNrLokalu").ToString.Trim <> "", " \ " & dR("TrN_PodNrLokalu"), "")).trim & "</tns:AdresDostawcy>")
                    drw_header.WriteLine("<tns:DowodZakupu>" & dR("TrN_NumerObcy") & "</tns:DowodZakupu>")
                    drw_header.WriteLine("<tns:DataZakupu>" & Format(dR("TrN_DataOpe"), "yyyy-MM-dd") & "</tns:DataZakupu>")
                    drw_header.WriteLine("<tns:DataWplywu>" & Format(dR("TrN_DataWys"), "yyyy-MM-dd") & "</tns:DataWplywu>")

                    If RadioButton_Lista.Checked = True Then
                        _dt_ = Tabela_Select("SUM(TrE_WartoscNetto) AS TrE_WartoscNetto, SUM(TrE_WartoscBrutto) AS TrE_WartoscBrutto, " & _
                                             "SUM(case when TrE_WartoscNetto < 0 then TrE_WartoscNetto else 0 end) AS TrE_WartoscNettoKor, " & _
                                             "SUM(case when TrE_WartoscBrutto < 0 then TrE_WartoscBrutto else 0 end) AS TrE_WartoscBruttoKor", "CDN.TraElem", "(TrE_TrNId = " & dR("TrN_TrNID") & ") GROUP BY TrE_Stawka", "", False, 0)
                    Else
                        ' There is no GROUP BY in register mode, so one summary row comes back per
                        ' document.
                        _dt_ = Tabela_Select("SUM(VaT_Netto) AS TrE_WartoscNetto, SUM(VaT_Netto + VaT_Vat) AS TrE_WartoscBrutto, " & _
                                             " SUM(case when VaT_Netto < 0 then VaT_Netto else 0 end) AS TrE_WartoscNettoKor, " & _
                                             "SUM(case when VaT_netto < 0 then VaT_Netto + VaT_Vat else 0 end) AS TrE_WartoscBruttoKor", "CDN.VatTab ", "(VaT_VaNId = " & dR("TrN_TrNID") & ") ", "", False, 0)
                    End If

                    For Each d As DataRow In _dt_.Rows
                        ' A positive net sum goes to K_45/K_46. The negative parts are summed
                        ' separately into K_47/K_48. A row can fill both pairs.
                        If d("TrE_WartoscNetto") > 0 Then
                            drw_header.WriteLine("<tns:K_45>" & d("TrE_WartoscNetto").ToString.Replace(",", ".") & "</tns:K_45>")
                            drw_header.WriteLine("<tns:K_46>" & (d("TrE_WartoscBrutto") - d("TrE_WartoscNetto")).ToString.Replace(",", ".") & "</tns:K_46>")
                        End If
                        If d("TrE_WartoscNettoKor") < 0 Then
                            drw_header.WriteLine("<tns:K_47>" & d("TrE_WartoscNettoKor").ToString.Replace(",", ".") & "</tns:K_47>")
                            drw_header.WriteLine("<tns:K_48>" & (d("TrE_WartoscBruttoKor") - d("TrE_WartoscNettoKor")).ToString.Replace(",", ".") & "</tns:K_48>")
                        End If
                    Next
                    ' Summed over the purchase rows written and used as PodatekNaliczony.
                    Licznik_VaT_rabat += dR("TrN_RazemBrutto") - dR("TrN_RazemNetto")
                    drw_header.WriteLine("</tns:ZakupWiersz>")
                End If

                drw_header.Flush()
                ' The id goes to TrNID in list mode and to VaNID in register mode, with 0 in the
                ' other column. The NEW filter depends on this.
                Tabela_WykonajPolecenie("INSERT INTO JK_OPT2JPK3 (JK_OPT2JPK3_TrNID, JK_OPT2JPK3_VaNID, JK_OPT2JPK3_Eksport, JK_OPT2JPK3_Data) VALUES (" & IIf(RadioButton_Lista.Checked = True, dR("TrN_TrNID") & ",0", "0," & dR("TrN_TrNID")) & ",1,getdate())", False, 0)
            Next

            If LicznikZ > 0 Then
                drw_header.WriteLine("<tns:ZakupCtrl>")
                drw_header.WriteLine("<tns:LiczbaWierszyZakupow>" & LicznikZ & "</tns:LiczbaWierszyZakupow>")
                drw_header.WriteLine("<tns:PodatekNaliczony>" & Licznik_VaT_rabat.ToString.Replace(",", ".") & "</tns:PodatekNaliczony>")
                drw_header.WriteLine("</tns:ZakupCtrl>")
            End If

            drw_header.WriteLine("</tns:JPK>")

            drw_header.Flush()
            drw_header.Close()


            JK_Progres_Ukryj(JK_Progres)
            ' Exported documents are now in JK_OPT2JPK3, so the loaded list no longer matches the
            ' NEW/ALL flags. It is marked stale.
            GroupBox5.ForeColor = Color.Red
            GroupBox5.Text = "! Odśwież dokumenty !"
            Button_Wczytaj.Image = My.Resources.POPRUN_WYKRZYKNIK
            Button_Zapisz.Enabled = False
            Me.Enabled = True


            JK_Komunikat(1, 0, "", "||Zakończono eksport dokumentów.||Dokumenty zapisano w " & JK_LastChar(Folder.SelectedPath, "\"), "", 0, "", 5, True, -1, DialogResult.OK)
        End If
    End Sub
#End Region


    ''' <summary>
    ''' Switching source toggles which type checkboxes apply: VATS/VATZ for the register, the FS to
    ''' FZkor set, warehouse and rVAT for the list. These handlers do not mark the list stale.
    ''' </summary>
    Private Sub RadioButton_Lista_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_Lista.CheckedChanged
        If RadioButton_Lista.Checked Then

            CheckBox_VATS.Enabled = False
            CheckBox_VATZ.Enabled = False

            CheckBox_rVAT.Enabled = True
            GroupBox4.Enabled = True
            CheckBox_FS.Enabled = True
            CheckBox_FSkor.Enabled = True
            CheckBox_PA.Enabled = True
            CheckBox_PAkor.Enabled = True
            CheckBox_FZ.Enabled = True
            CheckBox_FZkor.Enabled = True

        End If
    End Sub

    Private Sub RadioButton_VAT_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_VAT.CheckedChanged
        If RadioButton_VAT.Checked Then

            CheckBox_VATS.Enabled = True
            CheckBox_VATZ.Enabled = True

            CheckBox_rVAT.Enabled = False
            GroupBox4.Enabled = False
            CheckBox_FS.Enabled = False
            CheckBox_FSkor.Enabled = False
            CheckBox_PA.Enabled = False
            CheckBox_PAkor.Enabled = False
            CheckBox_FZ.Enabled = False
            CheckBox_FZkor.Enabled = False

        End If
    End Sub

End Class
