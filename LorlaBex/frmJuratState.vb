''' <summary>
''' Preselects the saved default state in the combo box when the dialog shows; on confirm, saves the
''' chosen state as the new default and closes with OK.
''' </summary>
Public Class frmJuratState
    Private Sub btnCreateJurat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateJurat.Click
        ' With no selection, the old default is kept, but the dialog still returns OK.
        If cmbStates.SelectedItem IsNot Nothing Then
            My.Settings.DefaultState = CStr(cmbStates.SelectedItem)
            My.Settings.Save()
        End If
        Me.DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub frmJuratState_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        For Each item As String In cmbStates.Items
            ' Only an exact string match is selected; otherwise the selection is left unchanged.
            If item = My.Settings.DefaultState Then
                cmbStates.SelectedItem = item
                Return
            End If
        Next
    End Sub
End Class
