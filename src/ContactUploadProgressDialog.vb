''' <summary>
''' Form whose cancel button sets a cancellation flag that other code can read, and whose progress
''' bar shows a value passed in as a whole number.
''' </summary>
Public Class ContactUploadProgressDialog
    Public cancelled As Boolean = False
    Public Sub SetProgress(ByVal progress)
        ProgressBar1.Value = CInt(progress)
    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        cancelled = True
        Me.Close()
    End Sub
End Class
