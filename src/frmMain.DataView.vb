' Pages dataset rows into the list grids, passes category grid edits and clicks to UpdateCtgy and
' DispCtgyCnt, and opens the log folder or the update page. A timer tick stops AxScExec1 and ends
' the program.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends one page of at most 100 rows, starting at row (PageCnt - 1) * 100 and stopping at
    ''' DataMax, and keeps any rows already in the grid. For PageCnt 3 and DataMax 250 it adds rows
    ''' 200 to 249.
    ''' </summary>
    Private Function DataView(ByVal TableName As String, ByVal PageCnt As Integer, ByVal DataMax As Integer) As Boolean
        Dim oDataGrid As DataGridView
        Dim oDataSet As DataSet
        Dim iLoopCnt, lineCnt As Integer
        Dim oRow As DataRow

        ' Only the exact name TYahooList selects the first grid and dataset. Any other name uses
        ' the second pair, so TableName must exist in that dataset.
        If StrComp(TableName, "TYahooList") = 0 Then
            oDataGrid = Me.dgYahooList
            oDataSet = Me.YahooDSet
        Else
            oDataGrid = Me.dgRakutenList
            oDataSet = Me.RakutenDSet
        End If

        lineCnt = (PageCnt - 1) * 100

        For iLoopCnt = 0 To 99
            oRow = oDataSet.Tables(TableName).Rows(lineCnt)

            '文字列配列にデータを設定 (Ver1.1.9b)
            Dim lineData(oDataSet.Tables(TableName).Columns.Count) As String
            Dim updIdx As Integer

            'URL以外の項目を処理
            For updIdx = 0 To oDataSet.Tables(TableName).Columns.Count - 3
                lineData(updIdx) = oRow.Item(updIdx)
            Next

            'URL項目 (Ver1.1.9b)
            For updIdx = oDataSet.Tables(TableName).Columns.Count - 3 To oDataSet.Tables(TableName).Columns.Count - 1
                lineData(updIdx) = oRow.Item(updIdx).ToString
            Next updIdx
            oDataGrid.Rows.Add(lineData)

            lineCnt = lineCnt + 1
            If lineCnt >= DataMax Then Exit For
        Next iLoopCnt

    End Function

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' マウスカーソルを砂時計にする
        Me.Cursor = Cursors.WaitCursor

        MakeLogList("menuStop_Click ", SearchEng)
        ' Logs and stops the AxScExec1 run before telling the user and exiting, so no work
        ' continues while the application shuts down.
        AxScExec1.Stop("")

        MessageBox.Show("試用時間が経過しました。終了します", "自動検索くん for ネット通販店舗検索", MessageBoxButtons.OK)

        Timer1.Enabled = False

        Application.Exit()

    End Sub

    Private Sub dgYahooCtgy_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgYahooCtgy.CellEndEdit, dgRakutenCtgy.CellEndEdit
        Dim chkBoxVal As Integer = 0
        ' Both category grids share this handler. The check box in column 1 of the sender grid is
        ' passed on as 1 or 0.
        If sender.Rows(e.RowIndex).Cells(1).Value Then chkBoxVal = 1
        UpdateCtgy(sender, e.RowIndex, chkBoxVal)
    End Sub

    '*　機能　カテゴリーのチェック
    Private Sub dgYahooCtgy_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgYahooCtgy.CellContentClick, dgRakutenCtgy.CellContentClick

        DispCtgyCnt(sender, e.RowIndex)

    End Sub

    Private Sub btnOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen.Click

        ' The /n switch opens a new Explorer window on the log folder under TempDir.
        Process.Start("explorer.exe", "/n," & KensaClass.TempDir & "\log")


    End Sub

    Private Sub StatusStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles StatusStrip1.ItemClicked

    End Sub

    Private Sub pbUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbUpdate.Click
        ' Only Yes opens the update page in the default browser and ends the program.
        If MsgBox("プログラムを終了して、バージョンアップのページを開きますか？", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Process.Start("http://www.vendor.example/AppAbout/NetShop/KensakunNetShopSampleUPD.php")
            Application.Exit()
        End If
    End Sub

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

    End Sub

End Class
