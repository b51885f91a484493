' Detaches the one shared All_Fields_TextChanged handler from every drug field, listening to
' TextChanged on text boxes and SelectedIndexChanged on the three lists, and opens the mass
' special-processing dialog modally. While detached, field edits no longer raise that handler.
Partial Public Class MedInfo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' RemoveHandler on a handler that is not attached does nothing, so repeated calls are
    ''' harmless.
    ''' </summary>
    Public Sub Remove_TextChange_Handlers()
        RemoveHandler Drug_Name.TextChanged, AddressOf All_Fields_TextChanged
        RemoveHandler Drug_Expiry.TextChanged, AddressOf All_Fields_TextChanged
        RemoveHandler Drug_Batch.TextChanged, AddressOf All_Fields_TextChanged
        RemoveHandler Drug_Side_effects.TextChanged, AddressOf All_Fields_TextChanged
        RemoveHandler Drug_Mfg.TextChanged, AddressOf All_Fields_TextChanged
        RemoveHandler Drug_Brand.TextChanged, AddressOf All_Fields_TextChanged
        RemoveHandler Spc_Process.SelectedIndexChanged, AddressOf All_Fields_TextChanged
        RemoveHandler Drug_Generic.TextChanged, AddressOf All_Fields_TextChanged
        RemoveHandler Drug_Imprint.TextChanged, AddressOf All_Fields_TextChanged
        RemoveHandler CSA_Schedules.SelectedIndexChanged, AddressOf All_Fields_TextChanged
        RemoveHandler Drug_Desc.TextChanged, AddressOf All_Fields_TextChanged
        RemoveHandler Drug_Form.SelectedIndexChanged, AddressOf All_Fields_TextChanged
    End Sub
    Private Sub MassiveUpdateOfSpecialProcessingToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MassiveUpdateOfSpecialProcessingToolStripMenuItem.Click
        Reset_Auto_Logoff_Timer()
        ' ShowDialog blocks this form until the default Med_Spc_Process instance closes.
        My.Forms.Med_Spc_Process.ShowDialog()
    End Sub
End Class
