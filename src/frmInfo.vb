''' <summary>
''' Information dialog whose buttons close it or open vendor web pages through the shell; launch
''' failures are ignored, and the form disposes itself while closing.
''' </summary>
Public Class frmInfo
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub lblWebsite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblWebsite.Click
        Try
            ' The empty Catch discards any failure to start the browser, so the click then does
            ' nothing instead of raising an error.
            Process.Start("http://www.vendor.example")
        Catch
        End Try
    End Sub

    Private Sub btnPurchase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPurchase.Click
        Try
            Dim salesURL As String = "http://www.vendor.example/products/consumer/planner.htm"
            Process.Start(salesURL)
        Catch
        End Try
    End Sub

    Private Sub frmInfo_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Once disposed, this instance cannot be shown again, so a new instance is needed each
        ' time.
        Me.Dispose()
    End Sub
End Class
