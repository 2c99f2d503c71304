''' <summary>
''' Form shown while category information is fetched; its Cancel button asks for Yes/No
''' confirmation, then stops the main form's processing and closes.
''' </summary>
Public Class frmCategry

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        If MessageBox.Show( _
                            "中断するとカテゴリー情報は更新されません。" & vbCr & _
                            "中断しますか？", _
                            "自動検索くん for ネット通販店舗検索", _
                            MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

            ' Processing is stopped before the form closes; answering No does nothing.
            frmMain.StopSyori()

            Me.Close()
        End If

    End Sub

    Private Sub frmCategry_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "自動検索くん for ネット通販店舗検索 -カテゴリ情報取得-"
    End Sub
End Class
