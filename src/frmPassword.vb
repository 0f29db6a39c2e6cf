''' <summary>
''' Shows the caller-set sText as the prompt and, on OK only, copies the typed text into sPWD before
''' closing, so Cancel leaves sPWD as it was.
''' </summary>
Public Class frmPassword
    Public sText, sPWD As String


    Private Sub frmPassword_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label1.Text = sText
        txtPassword.Focus()
        Me.TopMost = True
    End Sub

    Private Sub btnOkay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOkay.Click
        sPWD = txtPassword.Text
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
