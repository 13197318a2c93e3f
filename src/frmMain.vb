Public Class frmMain

    ''' <summary>
    ''' Setting focus on load makes Continue the focused control when the form first appears.
    ''' </summary>
    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        btnContinue.Focus()
    End Sub

    Private Sub btnAbout_Click(sender As Object, e As EventArgs) Handles btnAbout.Click
        frmAbout.Show()
    End Sub

    Private Sub btnContinue_Click(sender As Object, e As EventArgs) Handles btnContinue.Click
        ' Main finishes the download and viewer launch before returning, so the form closes only
        ' afterwards; Continue is disabled first, so that a click during the download is ignored.
        btnContinue.Enabled = False
        Main()
        Me.Close()
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

End Class
