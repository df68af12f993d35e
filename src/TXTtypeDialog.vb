''' <summary>
''' Callers must read the result as: KMP returns OK, BMG returns Abort, the Cancel button
''' returns Cancel, as does closing the window.
''' </summary>
Public Class TXTtypeDialog

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Setting DialogResult closes the dialog when shown with ShowDialog.
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub btnKMPtype_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKMPtype.Click
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btnBMGtype_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBMGtype.Click
        Me.DialogResult = DialogResult.Abort
    End Sub
End Class
