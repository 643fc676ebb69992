' Stand-in for the progress window of the library JK_Bibliotekax_3_5: Label shows the current step.
Public Class JK_Progres
    Inherits Form

    Public Label As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter}

    Public Sub New()
        FormBorderStyle = FormBorderStyle.FixedToolWindow
        StartPosition = FormStartPosition.Manual
        ShowInTaskbar = False
        Size = New Size(360, 80)
        Controls.Add(Label)
    End Sub

End Class
