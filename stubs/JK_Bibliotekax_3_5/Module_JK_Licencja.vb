' Stand-in for the licence module of the library JK_Bibliotekax_3_5. It stands for a licence server that
' always refuses: the program always runs as the demo version, and nothing here turns that off.
Public Module Module_JK_Licencja

    Public ReadOnly Property _Czy_Wersja_Demo As Boolean
        Get
            Return True
        End Get
    End Property

    Public ReadOnly Property _Licencja_Wersja As String
        Get
            Return "demo"
        End Get
    End Property

End Module
