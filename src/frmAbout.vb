Public Class frmAbout

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The year is read from the clock on every load.
        Label3.Text = Chr(169) & Year(Now) & " Contoso Controls"
        Label5.Text = frmMain.VersionInfo
        Me.TopMost = True
    End Sub
End Class
