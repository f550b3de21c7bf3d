''' <summary>
''' Shows the SAVE_POS, DEBUG and AUTO_CONFIRM flags from bVarious as check and radio states. Save
''' writes them back to bVarious and persists each one as "1" or "0" under APP_NAME and SETT_STR,
''' then closes. Exit closes without saving.
''' </summary>
Friend Class frmSet
    Private Sub cmdSAVE_Click(sender As Object, e As EventArgs) Handles cmdSAVE.Click
        bVarious.SAVE_POS = Me.chkPosition.Checked
        SaveSetting(APP_NAME, SETT_STR, "SavePos", If(bVarious.SAVE_POS, "1", "0"))

        bVarious.DEBUG = Me.chkDebug.Checked
        SaveSetting(APP_NAME, SETT_STR, "Debug", If(bVarious.DEBUG, "1", "0"))

        bVarious.AUTO_CONFIRM = raAutomatic.Checked
        SaveSetting(APP_NAME, SETT_STR, "Automatic", If(bVarious.AUTO_CONFIRM, "1", "0"))
        Me.Close()
    End Sub

    Private Sub frmSet_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        chkPosition.Checked = bVarious.SAVE_POS
        chkDebug.Checked = bVarious.DEBUG
        raAutomatic.Checked = bVarious.AUTO_CONFIRM
        ' Setting raManual as the opposite of raAutomatic leaves exactly one of the two checked.
        raManual.Checked = Not (raAutomatic.Checked)
    End Sub

    Private Sub cmdEXIT_Click(sender As Object, e As EventArgs) Handles cmdEXIT.Click
        Me.Close()
    End Sub
End Class
