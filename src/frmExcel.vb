''' <summary>
''' Dialog for picking an entry from a list; Open passes the chosen index to frmMain.DataNo, then
''' closes.
''' </summary>
Public Class frmExcel

    ''' <summary>
    ''' Closes without writing frmMain.DataNo, so it keeps its previous value.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        '--------------------------------------------------------------------
        ' キャンセル/×ボタン押下処理
        '--------------------------------------------------------------------
        Me.Close()
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        '--------------------------------------------------------------------
        ' 開くボタン押下処理
        '--------------------------------------------------------------------
        frmMain.DataNo = lbDataNo.SelectedIndex
        Me.Close()
    End Sub

    Private Sub frmExcel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "自動検索くん for ネット通販店舗検索 -Excel起動-"
    End Sub

End Class
