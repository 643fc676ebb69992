Imports System.Reflection
Imports JK_Bibliotekax_3_5

''' <summary>Drives Form1 as a user does: its buttons, boxes and grid, and the dialogs it opens.</summary>
Public MustInherit Class Pomocnik

    Protected F As JK_OPT2JPK3.Form1

    ''' <summary>Day N of the current month, as the sample data is dated.</summary>
    Protected Shared Function Dzien(ByVal N As Integer) As Date
        Return New Date(Today.Year, Today.Month, N)
    End Function

    ''' <summary>Starts the program's main window on a clean tracking table; the demo message is confirmed.</summary>
    <SetUp> Public Sub Start()
        Gdy_Otwarte("Informacja", Sub(Okno) Przycisk(Okno, "OK").PerformClick())
        F = New JK_OPT2JPK3.Form1
        Tabela_WykonajPolecenie("DELETE FROM jk_opt2jpk3", False, 0)
        F.Show()
    End Sub

    <TearDown> Public Sub Koniec()
        F.Close()
        F.Dispose()
    End Sub

    ''' <summary>Runs Akcja on the form titled Tytul as soon as it is open (a modal dialog waits for it).</summary>
    Protected Shared Sub Gdy_Otwarte(ByVal Tytul As String, ByVal Akcja As Action(Of Form))
        Dim Zegar As New Timer With {.Interval = 50}
        AddHandler Zegar.Tick, Sub()
                                   Dim Okno As Form = Nothing
                                   For Each Otwarty As Form In Application.OpenForms
                                       If Otwarty.Text = Tytul Then Okno = Otwarty : Exit For
                                   Next
                                   If Okno Is Nothing Then Exit Sub
                                   Zegar.Dispose()
                                   Akcja(Okno)
                               End Sub
        Zegar.Start()
    End Sub

    Protected Shared Function Przycisk(ByVal Okno As Control, ByVal Tekst As String) As Button
        Return Okno.Controls.OfType(Of Button).First(Function(B) B.Text = Tekst)
    End Function

    Protected Function Kontrolka(Of T As Control)(ByVal Nazwa As String) As T
        Return F.Controls.Find(Nazwa, True)(0)
    End Function

    Protected Sub Kliknij(ByVal Nazwa As String)
        Kontrolka(Of Button)(Nazwa).PerformClick()
    End Sub

    Protected Sub Zaznacz(ByVal Nazwa As String, ByVal Wartosc As Boolean)
        Dim Pole As Control = Kontrolka(Of Control)(Nazwa)
        If TypeOf Pole Is RadioButton Then DirectCast(Pole, RadioButton).Checked = Wartosc Else DirectCast(Pole, CheckBox).Checked = Wartosc
    End Sub

    Protected ReadOnly Property Grid As DataGridView
        Get
            Return Kontrolka(Of DataGridView)("DGV_Dok")
        End Get
    End Property

    ''' <summary>The document numbers listed in the grid, sorted.</summary>
    Protected Function Lista() As String()
        Return Grid.Rows.Cast(Of DataGridViewRow).Select(Function(R) CStr(R.Cells("DGV_Dok_NumerPelny").Value)).OrderBy(Function(N) N, StringComparer.Ordinal).ToArray
    End Function

    ''' <summary>A click on a cell of the grid, as the grid reports it.</summary>
    Protected Sub Kliknij_Komorke(ByVal Kolumna As Integer, ByVal Wiersz As Integer)
        GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Grid, {New DataGridViewCellEventArgs(Kolumna, Wiersz)})
    End Sub

    ''' <summary>Presses Button_Zapisz and answers the folder dialog: the home folder ("Personal") and OK,
    ''' or Cancel. Returns the file written there (its path in Plik), else Nothing.</summary>
    Protected Function Eksportuj(ByVal Ok As Boolean) As Xml.Linq.XDocument
        Dim Folder As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        For Each Stary As String In IO.Directory.GetFiles(Folder, "Eksport z Optimy*.xml")
            IO.File.Delete(Stary)
        Next
        Gdy_Otwarte("Browse For Folder", Sub(Okno)
                                              If Ok Then
                                                  Dim Drzewo As TreeView = Okno.Controls.OfType(Of TreeView).First
                                                  Drzewo.SelectedNode = Drzewo.Nodes(0).Nodes.Cast(Of TreeNode).First(Function(N) N.Text = "Personal")
                                                  Gdy_Otwarte("Zakończono", Sub(Komunikat) Przycisk(Komunikat, "OK").PerformClick())
                                              End If
                                              Przycisk(Okno, If(Ok, "OK", "Cancel")).PerformClick()
                                          End Sub)
        Kliknij("Button_Zapisz")
        Plik = IO.Directory.GetFiles(Folder, "Eksport z Optimy*.xml").SingleOrDefault
        Return If(Plik Is Nothing, Nothing, Xml.Linq.XDocument.Load(Plik))
    End Function

    Protected Plik As String

    ''' <summary>The ids recorded in JK_OPT2JPK3, from the column TrNID or VaNID, sorted and distinct.</summary>
    Protected Shared Function Zapisane(ByVal Kolumna As String) As Integer()
        Return Tabela_Select("DISTINCT " & Kolumna, "jk_opt2jpk3", Kolumna & " <> 0", Kolumna, False, 0).Rows.Cast(Of DataRow).Select(Function(R) CInt(R(0))).ToArray
    End Function

End Class
