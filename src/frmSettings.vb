''' <summary>
''' Settings dialog whose tray checkbox is loaded from UsesSystemTray and saved through
''' SaveTraySettings on each click.
''' </summary>
Public Class frmSettings

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If UsesSystemTray = True Then
            chkTray.Checked = True
        Else
            chkTray.Checked = False
        End If
    End Sub

    Private Sub chkTray_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTray.Click
        ' Handling Click rather than CheckedChanged keeps the Load assignment from saving, and
        ' Checked has already toggled when Click fires.
        SaveTraySettings(chkTray.Checked, False)
    End Sub
End Class
