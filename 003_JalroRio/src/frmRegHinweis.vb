''' <summary>
''' Dialog that closes on its button and, on a link click, opens the default mail program addressed
''' to the label's text, showing a wait cursor meanwhile.
''' </summary>
Public Class frmRegHinweis

    Private Sub butSchließen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSchließen.Click
        Close()
    End Sub

    Private Sub lblEmailTo_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblEmailTo.LinkClicked
        Cursor = Cursors.WaitCursor
        System.Diagnostics.Process.Start("mailto:" & lblEmailTo.Text)
        Cursor = Cursors.Default
    End Sub
End Class
