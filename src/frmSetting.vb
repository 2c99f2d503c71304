''' <summary>
''' Lets the user edit the proxy settings and the save and temporary folders held on
''' frmMain.KensaClass. Load copies the current values into the controls, and the browse buttons
''' change only the labels. OK asks for confirmation, then writes every value back and calls
''' IniWriter. Cancel closes without writing, so edits are discarded.
''' </summary>
Public Class frmSetting

    Private Sub frmSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = "自動検索くん for ネット通販店舗検索 -設定-"

        chkPServer.Checked = frmMain.KensaClass.UseProxy
        txtPHost.Text = frmMain.KensaClass.ProxyHost
        txtPortNo.Text = frmMain.KensaClass.ProxyPort
        lblSaveDir.Text = frmMain.KensaClass.SaveDir
        lblTempDir.Text = frmMain.KensaClass.TempDir


    End Sub

    Private Sub cmdSView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSView.Click

        ' The dialog opens at the folder already shown. A cancelled dialog leaves the label
        ' unchanged.
        fbDialog.SelectedPath = lblSaveDir.Text
        If fbDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            lblSaveDir.Text = fbDialog.SelectedPath
        End If
    End Sub

    Private Sub cmdTView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTView.Click

        fbDialog.SelectedPath = lblTempDir.Text
        If fbDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            lblTempDir.Text = fbDialog.SelectedPath
        End If
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        ' Cancelling here leaves the form open with its edits intact.
        If MessageBox.Show("設定内容を保存しますか？", "自動検索くん for ネット通販店舗検索", MessageBoxButtons.OKCancel) = Windows.Forms.DialogResult.Cancel Then Exit Sub

        frmMain.KensaClass.UseProxy = chkPServer.Checked
        frmMain.KensaClass.ProxyHost = txtPHost.Text
        frmMain.KensaClass.ProxyPort = txtPortNo.Text

        frmMain.KensaClass.SaveDir = lblSaveDir.Text
        frmMain.KensaClass.TempDir = lblTempDir.Text

        ' Runs after all five properties are assigned, so the new values are what gets written.
        frmMain.KensaClass.IniWriter()

        Me.Close()


    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
End Class
