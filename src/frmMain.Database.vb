Option Strict Off
Option Explicit On
Imports System.Data.OleDb

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "カテゴリーリスト取得"
    '//カテゴリーリストの取得 (中断した時はリストを更新しない)
    Private Sub CtgyUpdater(ByVal engine As String)
        ' Example: engine "Yahoo" runs script "yahoo_shop_category_list" with parameter file
        ' "paramYahoo.txt", the same name MakeScriptFile writes for that engine.
        scriptname = LCase(engine) & "_shop_category_list"
        ' Starting from zero means UpdateCtgyList, which exits when CtgyCnt is 0, saves nothing
        ' unless this run sets a new count.
        CtgyCnt = 0
        If KensaClass.UseProxy Then
            AxScExec1.SetProxy(KensaClass.ProxyPort, KensaClass.ProxyHost)
        Else
            AxScExec1.SetProxy(0, "")
        End If
        AxScExec1.SetGUID("YOUR-SCEXEC-GUID")
        AxScExec1.Stop("")
        AxScExec1.Exec(scriptname & ",param" & engine & ".txt,1000," & User_id & "," & Mode & ",1")

        ' 中断した時は *EXECRET の fm.Close で閉じ済みのフォームが破棄されている
        If fm.IsDisposed Then fm = New frmCategry
        fm.lblMsg.Text = IIf(engine = "Yahoo", "Ｙａｈｏｏ", "楽天") & "のカテゴリー情報を取得中です"
        Me.Cursor = Cursors.WaitCursor
        ' ShowDialog blocks until the dialog closes, whether from the script's finish or the
        ' user's interrupt, so the lines below run in both cases.
        fm.ShowDialog()
        ' 中断する で閉じた時はまだ実行中: 件数を0にしてから止め、*EXECRET でリストを書き換えない
        CtgyCnt = 0
        AxScExec1.Stop("")
    End Sub

    Private Sub menuCategoryList_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuCategoryList.Click
        ' Only acts when ViewTable is "Yahoo" or "Rakuten"; ReDim without Preserve empties both
        ' arrays before the new run fills them.
        If ViewTable <> "Yahoo" And ViewTable <> "Rakuten" Then Exit Sub
        ReDim CategoryList(0)
        ReDim TotalDataCnt(0)
        Call CtgyUpdater(ViewTable)
        ' The update date is set to today once CtgyUpdater returns, however its dialog was closed.
        If ViewTable = "Yahoo" Then
            KensaClass.YCtgyUpdate = DateTime.Today
        Else
            KensaClass.RCtgyUpdate = DateTime.Today
        End If
    End Sub
#End Region

#Region "データベース"
    '//MDBデータベースを閉じる
    Private Sub CloseMDBFile()
        If CN IsNot Nothing Then
            CN.Close()
        End If
    End Sub

    Private Sub CloseMySQL()

    End Sub

    '//カテゴリーテーブル : CtgyNo(番号) CtgyChk(チェック 0/1) CtgyName(カテゴリー名) NetCnt(ネットデータ件数) NetDate(ネットデータ更新日)
    Private Sub CategoryView(ByVal engine As String)
        ' Any engine other than "Yahoo" selects the Rakuten grid and, below, the Rakuten tables.
        Dim dg As DataGridView = IIf(engine = "Yahoo", dgYahooCtgy, dgRakutenCtgy)
        Dim ReadCnt As String = "0"
        ' 読込済件数はリストテーブルのカテゴリー(楽天は小分類)の件数
        If IIf(engine = "Yahoo", YahooTbl, RakutenTbl) Then
            ' Example: engine "Rakuten" gives "(Select Count(*) From TRakutenList Where [小分類] =
            ' CtgyName)", counted for each category row.
            ReadCnt = "(Select Count(*) From T" & engine & "List Where [" & IIf(engine = "Yahoo", "カテゴリ", "小分類") & "] = CtgyName)"
        End If
        dg.Rows.Clear()
        MDBRead = New OleDbCommand("Select CtgyNo, CtgyChk, CtgyName, " & ReadCnt & ", NetCnt, NetDate From T" _
                                   & engine & "Ctgy Order By CtgyNo", CN).ExecuteReader()
        Do While MDBRead.Read()
            ' MDBRead(1) = 1 turns the stored 0/1 into a Boolean for the checkbox; column 5
            ' (NetDate) is the value MakeScriptFile writes after each name.
            dg.Rows.Add(MDBRead(0), MDBRead(1) = 1, MDBRead(2), MDBRead(3), MDBRead(4), MDBRead(5))
        Loop
        MDBRead.Close()
    End Sub

    '//カテゴリーのチェックを保存 (True と 1 がチェックあり)
    Private Sub UpdateCtgy(ByVal dg As DataGridView, ByVal row As Integer, ByVal value As Object)
        ' Any grid other than dgYahooCtgy updates TRakutenCtgy. OleDb binds "?" by position, so
        ' parameters must be added in the order the marks appear.
        Dim cmd As New OleDbCommand("Update T" & IIf(dg Is dgYahooCtgy, "Yahoo", "Rakuten") & "Ctgy Set CtgyChk = ? Where CtgyNo = ?", CN)
        cmd.Parameters.AddWithValue("CtgyChk", IIf(CBool(value), 1, 0))
        cmd.Parameters.AddWithValue("CtgyNo", dg.Item(0, row).Value)
        cmd.ExecuteNonQuery()
    End Sub

    '//取得したカテゴリーリストの保存 : 既にある名前は番号・チェック・日付をそのままに件数だけ更新
    Private Sub UpdateCtgyList(ByVal engine As String)
        Dim tbl As String = "T" & engine & "Ctgy"
        Dim LastNo As Integer = 0
        Dim gone As New List(Of String)
        Dim cmd As OleDbCommand
        ' CtgyUpdater zeroes CtgyCnt after its dialog closes, so this exit is what leaves the
        ' table as it was after an interrupted run.
        If CtgyCnt = 0 Then Exit Sub

        MDBRead = New OleDbCommand("Select CtgyNo, CtgyName From " & tbl, CN).ExecuteReader()
        Do While MDBRead.Read()
            ' LastNo ends as the highest existing CtgyNo, so new categories are numbered after it;
            ' an empty table starts them at 1.
            If MDBRead(0) > LastNo Then LastNo = MDBRead(0)
            ' Only the first CtgyCnt entries of CategoryList are searched. Names not found are
            ' collected and deleted once the reader is closed.
            If Array.IndexOf(CategoryList, MDBRead(1), 0, CtgyCnt) < 0 Then gone.Add(MDBRead(1))
        Loop
        MDBRead.Close()
        '//リストになくなったカテゴリー
        For Each name As String In gone
            cmd = New OleDbCommand("Delete From " & tbl & " Where CtgyName = ?", CN)
            cmd.Parameters.AddWithValue("CtgyName", name)
            cmd.ExecuteNonQuery()
        Next
        For i As Integer = 0 To CtgyCnt - 1
            cmd = New OleDbCommand("Update " & tbl & " Set NetCnt = ? Where CtgyName = ?", CN)
            cmd.Parameters.AddWithValue("NetCnt", TotalDataCnt(i))
            cmd.Parameters.AddWithValue("CtgyName", CategoryList(i))
            ' ExecuteNonQuery returns the rows changed; 0 means the name is new. Example: LastNo
            ' 12 and two new names insert numbers 13 and 14, unchecked and with no NetDate.
            If cmd.ExecuteNonQuery() = 0 Then
                '//新しいカテゴリーはチェックなし
                LastNo += 1
                cmd = New OleDbCommand("Insert Into " & tbl & " (CtgyNo, CtgyChk, CtgyName, NetCnt) Values (?, 0, ?, ?)", CN)
                cmd.Parameters.AddWithValue("CtgyNo", LastNo)
                cmd.Parameters.AddWithValue("CtgyName", CategoryList(i))
                cmd.Parameters.AddWithValue("NetCnt", TotalDataCnt(i))
                cmd.ExecuteNonQuery()
            End If
        Next
    End Sub

    '//チェックしたカテゴリーの最終検索日時
    Private Sub CtgyLastDate(ByVal engine As String)
        ' Stamps every checked category of the engine's table with the same current time.
        Dim cmd As New OleDbCommand("Update T" & engine & "Ctgy Set NetDate = ? Where CtgyChk = 1", CN)
        cmd.Parameters.AddWithValue("NetDate", DateTime.Now)
        cmd.ExecuteNonQuery()
    End Sub

    '//チェックしたカテゴリー数の表示 : クリックした行はまだ確定前なので編集中の値で数える
    Private Sub DispCtgyCnt(ByVal dg As DataGridView, ByVal row As Integer)
        Dim cnt As Integer = 0
        For irw As Integer = 0 To dg.RowCount - 1
            If dg.Item(1, irw).EditedFormattedValue Then cnt += 1
        Next
        ' Any grid other than dgYahooCtgy updates the Rakuten label.
        If dg Is dgYahooCtgy Then
            lblYCtgyCnt.Text = cnt & " カテゴリー選択中"
        Else
            lblRCtgyCnt.Text = cnt & " カテゴリー選択中"
        End If
    End Sub

    '//リストテーブルの作成 : グリッドの列名(0～FCnt-1)と作成時間
    Private Function MakeTable(ByVal FCnt As Integer) As Boolean
        ' Example: FCnt 2 on TYahooList gives "Create Table TYahooList ([ショップID] Text, [カテゴリ]
        ' Text, [作成時間] DateTime)"; column names come from the grid, set by the header views.
        Dim dg As DataGridView = IIf(TableName = "TYahooList", dgYahooList, dgRakutenList)
        Dim sql As String = "Create Table " & TableName & " ("
        For i As Integer = 0 To FCnt - 1
            sql = sql & "[" & dg.Columns(i).Name & "] Text, "
        Next
        Try
            Dim cmd As New OleDbCommand(sql & "[作成時間] DateTime)", CN)
            cmd.ExecuteNonQuery()
            MakeTable = True
        Catch ex As Exception
            MakeLogList("MakeTable Error : ", ex.Message)
            ' Errors are only logged; the caller sees False.
            MakeTable = False
        End Try
    End Function

    '//１件をリストテーブルに書き込む (同じショップIDは置き換える)
    Private Sub DataExport(ByVal l_data() As String, ByVal FCnt As Integer)
        Dim marks As String = ""
        Try
            ' Deleting by ショップID before inserting keeps one row per shop ID.
            Dim cmd As New OleDbCommand("Delete From " & TableName & " Where [ショップID] = ?", CN)
            cmd.Parameters.AddWithValue("ショップID", l_data(0))
            cmd.ExecuteNonQuery()

            For i As Integer = 0 To FCnt - 1
                marks = marks & "?, "
            Next
            ' No column list is given, so values must follow the table's column order: FCnt texts,
            ' then 作成時間. Example: FCnt 2 gives "Values (?, ?, ?)".
            cmd = New OleDbCommand("Insert Into " & TableName & " Values (" & marks & "?)", CN)
            For i As Integer = 0 To FCnt - 1
                cmd.Parameters.AddWithValue("F" & i, l_data(i))
            Next
            cmd.Parameters.AddWithValue("作成時間", DateTime.Now)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MakeLogList("DataExport Error : ", ex.Message)
        End Try
    End Sub

    '//チェックしたカテゴリーのリストを読むSQL (チェックがない時は Where なし)
    Private Function MakeSQL(ByVal ViewTable As String) As String
        Dim dg As DataGridView = IIf(ViewTable = "Yahoo", dgYahooCtgy, dgRakutenCtgy)
        MakeSQL = "Select * From T" & ViewTable & "List"
        For irw As Integer = 0 To dg.RowCount - 1
            ' The grid only decides whether a filter is added; the filter itself reads CtgyChk = 1
            ' from the category table, so unsaved grid edits are not reflected in it.
            If dg.Item(1, irw).Value Then
                Return MakeSQL & " Where [" & IIf(ViewTable = "Yahoo", "カテゴリ", "小分類") & "] In (Select CtgyName From T" _
                    & ViewTable & "Ctgy Where CtgyChk = 1)"
            End If
        Next
    End Function

    '//リストの読み込み (リストテーブルがない時、チェックがない時は0件)
    Private Function ListDataSet(ByVal engine As String, ByVal TblExists As Boolean) As DataSet
        Dim sql As String = MakeSQL(engine)
        ListDataSet = New DataSet
        ListDataSet.Tables.Add("T" & engine & "List")
        ' The empty table is added either way, so callers can always read Rows.Count; it is filled
        ' only when the list table exists and MakeSQL returned a filter.
        If TblExists And sql.IndexOf("Where") >= 0 Then
            MDBAdap = New OleDbDataAdapter(sql, CN)
            MDBAdap.Fill(ListDataSet, "T" & engine & "List")
        End If
    End Function

    '//Yahooリストの表示 (1ページ100件)
    Private Sub YahooDataView()
        YahooDSet = ListDataSet("Yahoo", YahooTbl)
        YDataMax = YahooDSet.Tables("TYahooList").Rows.Count
        ' Rounds up: 250 rows give (250 + 99) \ 100 = 3 pages; 0 rows give 0 pages while the label
        ' shows "1/0".
        YPageMax = (YDataMax + 99) \ 100
        YPageCnt = 1
        lblYDataMax.Text = YDataMax & "件"
        lblYPage.Text = "1/" & YPageMax
        btnYTop.Enabled = False
        btnYBefore.Enabled = False
        btnYNext.Enabled = False
        btnYLast.Enabled = False
        ' All four buttons start disabled; btnYTop_Click loads page 1 and enables Next and Last
        ' when there is more than one page.
        If YDataMax > 0 Then btnYTop_Click(Nothing, Nothing)
    End Sub

    '//楽天リストの表示 (1ページ100件)
    Private Sub RakutenDataView()
        ' Same steps as YahooDataView for the Rakuten list and its own counters and buttons.
        RakutenDSet = ListDataSet("Rakuten", RakutenTbl)
        RDataMax = RakutenDSet.Tables("TRakutenList").Rows.Count
        RPageMax = (RDataMax + 99) \ 100
        RPageCnt = 1
        lblRDataMax.Text = RDataMax & "件"
        lblRPage.Text = "1/" & RPageMax
        btnRTop.Enabled = False
        btnRBefore.Enabled = False
        btnRNext.Enabled = False
        btnRLast.Enabled = False
        If RDataMax > 0 Then btnRTop_Click(Nothing, Nothing)
    End Sub
#End Region

#Region "列幅"
    '//保存した列幅をリストに設定
    Private Sub FieldSizeGet()
        ' Example: "80,120" gives {80, 120}; a part that is not an integer makes Integer.Parse
        ' throw.
        If My.Settings.YahooFSize <> "" Then YahooFSize = Array.ConvertAll(My.Settings.YahooFSize.Split(","), AddressOf Integer.Parse)
        If My.Settings.RakutenFSize <> "" Then RakutenFSize = Array.ConvertAll(My.Settings.RakutenFSize.Split(","), AddressOf Integer.Parse)
        ' Widths are applied by index, so each array must be no longer than its grid's column
        ' count.
        For i As Integer = 0 To YahooFSize.Length - 1
            dgYahooList.Columns(i).Width = YahooFSize(i)
        Next
        For i As Integer = 0 To RakutenFSize.Length - 1
            dgRakutenList.Columns(i).Width = RakutenFSize(i)
        Next
    End Sub

    '//列幅の保存 (配列の範囲外の列は保存しない)
    Private Sub FieldSizeChange(ByVal engine As String, ByVal index As Integer, ByVal width As Integer)
        If engine = "Yahoo" Then
            ' Widths are kept as a comma-joined string that FieldSizeGet reads back on the next
            ' start.
            If index >= YahooFSize.Length Then Exit Sub
            YahooFSize(index) = width
            My.Settings.YahooFSize = String.Join(",", YahooFSize)
        Else
            If index >= RakutenFSize.Length Then Exit Sub
            RakutenFSize(index) = width
            My.Settings.RakutenFSize = String.Join(",", RakutenFSize)
        End If
    End Sub
#End Region

End Class
