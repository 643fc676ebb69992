' Stand-in for the base form of the library JK_Bibliotekax_3_5: a status strip at the bottom with the
' status text and the form's options menu, whose item "Konfiguracja" calls the derived form's
' Konfiguracja_Call.
Public Class Form_Pusta
    Inherits Form

    Public JK_Status_Bar As New StatusStrip
    Public TSL_Status As New ToolStripStatusLabel
    Public _Form_Opcje As New ContextMenuStrip
    Private TSDDB_Opcje As New ToolStripDropDownButton("Opcje")

    Public Sub New()
        _Form_Opcje.Items.Add("Konfiguracja", Nothing, AddressOf Konfiguracja_Click)
        TSDDB_Opcje.DropDown = _Form_Opcje
        JK_Status_Bar.Items.AddRange(New ToolStripItem() {TSDDB_Opcje, TSL_Status})
        Controls.Add(JK_Status_Bar)
    End Sub

    Private Sub Konfiguracja_Click(ByVal sender As Object, ByVal e As EventArgs)
        CallByName(Me, "Konfiguracja_Call", CallType.Method)
    End Sub

End Class
