''' <summary>
''' Shows a label reading "Build Date:" followed by buildDate; OK closes the form.
''' </summary>
Public Class frmAbout

    Private Sub frmAbout_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblBuildDate.Text = "Build Date:" + buildDate
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

End Class
