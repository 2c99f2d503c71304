' Runs a shop search through the AxScExec1 scraping control, takes in its results, and exports
' stored results to a CSV file. Search_Click sets SearchEng, TableName and scriptname, writes the
' parameter file, locks the inputs and starts the script. AxScExec1_RecvData then gets one
' comma-separated line per event: data rows go to DataExport, and a "*EXECRET" line ends the run
' through StopSyori and refreshes the views. The tab handler sets ViewTable, which the category
' buttons, the row-number painting and the CSV export all read. SearchEng stays non-empty while a
' search runs, and the view and export handlers skip that tab until it is cleared.
Imports System.Data.OleDb
Imports System.IO
Imports System.Text
Imports System.Net
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


#Region "変数等データ定義"
    ''' <summary>
    ''' Rows per CSV chunk. With this many rows or more, the user picks one range, and only that
    ''' range is written.
    ''' </summary>
    Private Const OutDataMax As Integer = 50000
    ''' <summary>
    ''' scriptname selects how AxScExec1_RecvData parses each incoming line. rec_cnt counts rows
    ''' passed to DataExport and is reset to 0 when a search starts. Both are Object, so the
    ''' comparisons on them are late-bound.
    ''' </summary>
    Private scriptname, rec_cnt As Object       ' スクリプトパラメータ

    ''' <summary>
    ''' Field counts passed to MakeTable and DataExport for each source's result table.
    ''' </summary>
    Private Const YahooFCnt As Integer = 19
    Private Const RakutenFCnt As Integer = 12

    ''' <summary>
    ''' Reset to 0 at search start and shown in the status text. If it is above 0 when "*EXECRET"
    ''' arrives, the trial-limit notice is shown.
    ''' </summary>
    Private read_cnt As Object                  ' 試用読み込み件数

#End Region

    ''' <summary>
    ''' Returns the whole response body, or the string "ERR" when any step throws. Callers must
    ''' compare against "ERR", because no exception reaches them.
    ''' </summary>
    Public Function GetWebPage(ByVal url) As String
        '-----------------------------------------------------------
        ' ＨＴＴＰサーバーよりコンテンツを取得し、返す
        '　【引数】url               : アクセスするＵＲＬ
        ' 【戻り値】ＨＴＴＰリクエストで得たコンテンツ。
        '
        '-----------------------------------------------------------
        Dim retContents As String       ' 戻り値
        Dim webReq As HttpWebRequest
        Dim webRes As HttpWebResponse
        Dim sr As StreamReader
        Dim ps As Stream
        Dim vProxy As WebProxy
        Try
            ' リクエストの作成
            webReq = CType(WebRequest.Create(url), HttpWebRequest)
            ' WebProxyオブジェクトに各々のプロキシサーバー情報を設定
            If KensaClass.UseProxy Then
                ' The proxy URI is built from the KensaClass host and port settings, and only when
                ' UseProxy is on. Otherwise the request keeps its default proxy.
                vProxy = New WebProxy("http://" & KensaClass.ProxyHost & ":" & KensaClass.ProxyPort)
                'プロキシオブジェクトをHttpWebRequestオブジェクトに設定
                webReq.Proxy = vProxy
            End If
            ' レスポンスの取得
            webRes = CType(webReq.GetResponse(), HttpWebResponse)
            ' コンテンツの取得
            ps = webRes.GetResponseStream()
            ' StreamReader with no encoding argument decodes as UTF-8 unless the stream starts
            ' with a byte-order mark.
            sr = New StreamReader(ps)

            retContents = sr.ReadToEnd()

            sr.Close()
            ps.Close()
        Catch
            ' Any failure (bad URL, HTTP error status, network error) ends up here.
            retContents = "ERR"
        End Try
        Return retContents
    End Function
    ''' <summary>
    ''' The database is closed first, then MySQL if it was used, then the settings file is written
    ''' and the end is logged.
    ''' </summary>
    Private Sub frmMain_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        '   起動終了処理
        '
        Me.Cursor = Cursors.WaitCursor
        CloseMDBFile()                  ' Mdbファイルクローズ
        If KensaClass.UsedMySQL Then    ' MySQL切断
            CloseMySQL()
        End If
        KensaClass.IniWriter()          ' Kensakun.iniファイル書き
        MakeLogList("End", "")
        Me.Cursor = Cursors.Default
    End Sub

#Region "タブコントロール"
    ''' <summary>
    ''' Tab 0 maps to "Yahoo" and tab 1 to "Rakuten". Any other tab gives "", which the category
    ''' buttons treat like "Rakuten" because they only test for "Yahoo".
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        '   タブ選択イベント
        '
        Select Case Me.TabControl1.SelectedIndex
            Case 0
                ViewTable = "Yahoo"
            Case 1
                ViewTable = "Rakuten"
            Case Else
                ViewTable = ""
        End Select
    End Sub
#End Region

#Region "カテゴライザ"
    ''' <summary>
    ''' One handler serves both tabs' buttons. Column 1 is the check column, and UpdateCtgy saves
    ''' each row's new state.
    ''' </summary>
    Private Sub btnYahooON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btnYahooON.Click, btnRakutenOn.Click
        '   全更新対象
        '
        Dim dg As DataGridView
        If ViewTable = "Yahoo" Then
            dg = dgYahooCtgy
        Else
            dg = dgRakutenCtgy
        End If
        For irw As Integer = 0 To dg.RowCount - 1
            dg.Item(1, irw).Value = True
            UpdateCtgy(dg, irw, True)
        Next
    End Sub
    Private Sub btnYahooOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btnYahooOff.Click, btnRakutenOff.Click
        '   全更新対象外し
        '
        Dim dg As DataGridView
        If ViewTable = "Yahoo" Then
            dg = dgYahooCtgy
        Else
            dg = dgRakutenCtgy
        End If
        For irw As Integer = 0 To dg.RowCount - 1
            dg.Item(1, irw).Value = False
            UpdateCtgy(dg, irw, False)
        Next
    End Sub

    ''' <summary>
    ''' Search_Click returns "NoSearch" only when the user declines a fresh internet search. In that
    ''' case the grid is refilled from stored data instead.
    ''' </summary>
    Private Sub btnYahooView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
       Handles btnYahooView.Click, btnRakutenView.Click
        '   データ表示
        '
        If Search_Click() = "NoSearch" Then
            If TabControl1.SelectedIndex = 0 Then
                If SearchEng <> "Yahoo" Then
                    Me.Cursor = Cursors.WaitCursor
                    dgYahooList.Rows.Clear()
                    YahooDataView()
                    tsYMenu.Enabled = True
                    Me.Cursor = Cursors.Default
                End If
            Else
                If SearchEng <> "Rakuten" Then
                    Me.Cursor = Cursors.WaitCursor
                    dgRakutenList.Rows.Clear()
                    RakutenDataView()
                    tsRMenu.Enabled = True
                    Me.Cursor = Cursors.Default
                End If
            End If
        End If

    End Sub
#End Region

#Region "データグリッドビュー"
    ''' <summary>
    ''' Draws the 1-based row number right-aligned in the row header. The header width less 4 leaves
    ''' a small margin. sender is used late-bound as the grid.
    ''' </summary>
    Private Sub dgYahooCtgy_RowPostPaint(ByVal sender As Object, _
          ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) _
       Handles dgYahooCtgy.RowPostPaint, dgRakutenCtgy.RowPostPaint
        Dim bounds As Rectangle = e.RowBounds
        Dim HeaderBounds As Rectangle = New Rectangle(bounds.Location.X, bounds.Location.Y, _
                                                     sender.RowHeadersWidth - 4, sender.Rows(e.RowIndex).Height)
        TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString, _
                              sender.RowHeadersDefaultCellStyle.Font, _
                              HeaderBounds, sender.RowHeadersDefaultCellStyle.ForeColor, _
                              TextFormatFlags.VerticalCenter Or TextFormatFlags.Right)
    End Sub

    Private Sub dgYahooList_RowPostPaint(ByVal sender As Object, _
                     ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) _
       Handles dgYahooList.RowPostPaint, dgRakutenList.RowPostPaint
        Dim CurrentPage As Integer
        If ViewTable = "Yahoo" Then
            CurrentPage = YPageCnt
        Else
            CurrentPage = RPageCnt
        End If
        Dim bounds As Rectangle = e.RowBounds
        Dim HeaderBounds As Rectangle = New Rectangle(bounds.Location.X, bounds.Location.Y, _
                                                     sender.RowHeadersWidth - 4, sender.Rows(e.RowIndex).Height)
        ' Numbers run across pages of 100 rows. For example, page 3 with row index 0 shows
        ' (3-1)*100+0+1 = 201.
        TextRenderer.DrawText(e.Graphics, ((CurrentPage - 1) * 100 + e.RowIndex + 1).ToString, _
                              sender.RowHeadersDefaultCellStyle.Font, _
                              HeaderBounds, sender.RowHeadersDefaultCellStyle.ForeColor, _
                              TextFormatFlags.VerticalCenter Or TextFormatFlags.Right)
    End Sub

    ''' <summary>
    ''' Column widths are passed to FieldSizeChange with the source name and column index.
    ''' </summary>
    Private Sub dgYahooList_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) _
    Handles dgYahooList.ColumnWidthChanged
        FieldSizeChange("Yahoo", e.Column.Index, e.Column.Width)
    End Sub
    Private Sub dgRakutenList_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) _
       Handles dgRakutenList.ColumnWidthChanged
        FieldSizeChange("Rakuten", e.Column.Index, e.Column.Width)
    End Sub
#End Region

#Region "検索処理"
    Private Sub menuSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Search_Click()
    End Sub
    ''' <summary>
    ''' Returns "NoSearch" only when the user answers No. In every other case it returns "": tab not
    ''' 0 or 1, no category checked, MakeScriptFile failed, or the script was started. Results then
    ''' arrive through AxScExec1_RecvData, not through this return value.
    ''' </summary>
    Public Function Search_Click() As String
        '   ネット検索
        '
        Dim res As String = ""
        If TabControl1.SelectedIndex = 0 Then
            SearchEng = "Yahoo"
            TableName = "TYahooList"
            ' EndEdit commits a pending checkbox edit, so the loop below reads the value the user
            ' just set.
            dgYahooCtgy.EndEdit()
            dgYahooList.Rows.Clear()
            tsYMenu.Enabled = False
        ElseIf TabControl1.SelectedIndex = 1 Then
            SearchEng = "Rakuten"
            TableName = "TRakutenList"
            dgRakutenCtgy.EndEdit()
            dgRakutenList.Rows.Clear()
            tsRMenu.Enabled = False
        Else
            Return res
        End If
        tsStatusLabel1.Text = "ネット検索(" & SearchEng & ")" & " - 準備中"
        MakeLogList("menuSearch_Click ", SearchEng)

        '   チェックＯＮのカテゴリーが有るか
        '
        Dim bchk As Boolean = False
        Dim dg As DataGridView
        If SearchEng = "Yahoo" Then
            dg = dgYahooCtgy
        Else
            dg = dgRakutenCtgy
        End If
        ' Any row with column 1 set is enough to proceed.
        For irw As Integer = 0 To dg.RowCount - 1
            If dg.Item(1, irw).Value Then
                bchk = True                    ' カテゴリーの選択あり
            End If
        Next
        If bchk = False Then
            MessageBox.Show("カテゴリが選択されてません。", _
                               "自動検索くん for ネット通販店舗検索", MessageBoxButtons.OK)
            tsStatusLabel1.Text = "ネット検索 - 停止中"
            SearchEng = ""
            Return res
        End If
        '   ネット検索
        '
        If MessageBox.Show("最新データをインターネットから検索しますか？", _
                                "自動検索くん for ネット通販店舗検索", MessageBoxButtons.YesNo) = DialogResult.No Then
            tsStatusLabel1.Text = "ネット検索 - 停止中"
            SearchEng = ""
            Return "NoSearch"
        Else
            ' For example "paramYahoo.txt". The same name goes into the command line as the
            ' script's parameter file.
            Dim param As String = "param" & SearchEng & ".txt"
            ' If the script file cannot be made, the search state is cleared before anything is
            ' locked.
            If Not MakeScriptFile(SearchEng) Then
                tsStatusLabel1.Text = "ネット検索 - 停止中"
                SearchEng = ""
                Return res
            End If

            '   ボタンフラグ切り替え
            exeSearch = True
            tsStatusLabel1.Text = "ネット検索(" & SearchEng & ")" & " - 検索中"
            MakeLogList("Exec : ", SearchEng)
            ' Both counters restart for each search.
            rec_cnt = 0
            read_cnt = 0

            ' scriptname picks the parse branch in AxScExec1_RecvData. The category grid, view
            ' button and group box stay locked until StopSyori.
            If SearchEng = "Yahoo" Then
                scriptname = "yahoo_shop"
                dgYahooCtgy.ReadOnly = True
                btnYahooView.Enabled = False
                gbYahoo.Enabled = False
            ElseIf SearchEng = "Rakuten" Then
                scriptname = "rakuten_shop"
                dgRakutenCtgy.ReadOnly = True
                btnRakutenView.Enabled = False
                gbRakuten.Enabled = False
            Else
                Return res
            End If
            menuStop.Enabled = True
            tsStop.Enabled = True
            menuSetting.Enabled = False
            menuCategoryList.Enabled = False

            '   EXECパラメータセット  
            Dim page As Integer = 1
            Dim CrLf As Integer = 1000
            ' Comma-joined arguments. For example
            ' "yahoo_shop,paramYahoo.txt,1000,<User_id>,<Mode>,1", with page fixed at 1 and CrLf
            ' at 1000.
            Dim cmdLine As String = scriptname & "," & param & "," & CrLf & "," _
                               & User_id & "," & Mode & "," & page

            ' The proxy is passed as port and host when UseProxy is on, or as 0 and "" otherwise.
            If KensaClass.UseProxy Then
                ' プロクシ接続を行うための設定。
                ' 設定を行いたい場合、 SetProxy メソッドを呼び出します。
                ' パラメータは、（ポート番号、プロキシアドレス）で指定します。
                ' HTTP プロキシの場合、 80 を指定します。
                AxScExec1.SetProxy(KensaClass.ProxyPort, KensaClass.ProxyHost)
            Else
                ' 特に接続に必要な設定がない場合は、パラメータに 0、"" と設定します。
                AxScExec1.SetProxy(0, "")
            End If
            ' GUID セット
            AxScExec1.SetGUID("YOUR-SCEXEC-GUID")

            ' Stop 関数：スクリプトの実行を停止します。
            AxScExec1.Stop("")
            ' スクリプトの実行を開始します
            ' スクリプト実行中は D_RecvDAta　に返戻がある度に結果を指定されたフォルダに書き込みます
            AxScExec1.Exec(cmdLine)
        End If
        Return res
    End Function
    ''' <summary>
    ''' Each event carries one line from the script, which is split on commas into l_data. Lines
    ''' starting with "*" are control messages, and of these only "*EXECRET" is acted on.
    ''' </summary>
    Private Sub AxScExec1_RecvData(ByVal sender As Object, ByVal e As AxSCEXECLib._DScExecEvents_RecvDataEvent) Handles AxScExec1.RecvData
        '   スクレイパーからのデータを受信する
        '
        Dim dGrid As DataGridView
        Dim FCnt As Integer
        Dim l_data() As String
        If e.data.Length > 0 Then
            '   終了コードの確認
            '
            l_data = e.data.Split(",")
            If l_data(0).Chars(0) = "*" Then
                Select Case (l_data(0))
                    Case Is = "*EXECRET"
                        ' The category-list scripts end by saving the gathered CategoryList,
                        ' refreshing the category grid and closing fm. StopSyori is not called on
                        ' this path.
                        If scriptname = "yahoo_shop_category_list" Then
                            UpdateCtgyList("Yahoo")
                            CategoryView("Yahoo")
                            Me.Cursor = Cursors.Default
                            fm.Close()
                            tsStatusLabel1.Text = "カテゴリーデータ取得完了(Yahoo)"
                        ElseIf scriptname = "rakuten_shop_category_list" Then
                            UpdateCtgyList("Rakuten")
                            CategoryView("Rakuten")
                            Me.Cursor = Cursors.Default
                            fm.Close()
                            tsStatusLabel1.Text = "カテゴリーデータ取得完了(楽天)"
                        Else
                            ' A shop search ends here: the inputs are unlocked, the last-search
                            ' time is saved, and the result grid is reloaded from the table.
                            StopSyori()
                            If read_cnt > 0 Then
                                MsgBox("試用版につき、１カテゴリあたり、最大100件のみ表示されます" & ControlChars.Lf & _
                                       "また、結果の一部が****となります")
                            End If
                            If SearchEng = "Yahoo" Then
                                CtgyLastDate("Yahoo")         ' 最終検索日時更新
                                CategoryView("Yahoo")
                                YahooDataView()
                                tsYMenu.Enabled = True
                            Else
                                CtgyLastDate("Rakuten")
                                CategoryView("Rakuten")
                                RakutenDataView()
                                tsRMenu.Enabled = True
                            End If

                            ' l_data(1) is the script's return code, compared as a number. 0 or
                            ' above shows nothing, -1010 reports a server fetch failure, and any
                            ' other value shows the code.
                            If l_data(1) >= 0 Then
                            ElseIf l_data(1) = -1010 Then
                                MsgBox("サーバから情報を取得できません　エラー コード=" & l_data(1))
                            Else
                                MsgBox("エラー コード=" & l_data(1))
                            End If
                            ' Clearing SearchEng lets the view and export handlers act on this tab
                            ' again.
                            SearchEng = ""
                        End If
                    Case Else
                End Select
                Return
            End If

            '   データ取得
            '
            If scriptname = "yahoo_shop" Then               ' yahooから帰るデータ
                ' The set_ functions get the raw line and its fields. False drops the line before
                ' it is counted or exported. Fields 1 to 3 feed the status text.
                If Not set_yahoo_shop(e.data, l_data) Then
                    Return
                End If
                dGrid = dgYahooList
                FCnt = YahooFCnt
                tsStatusLabel1.Text = "ネット検索(Yahoo) " & read_cnt & "件目 検索中 : (カテゴリ)" & l_data(1) & " (会社名)" & l_data(2) & " " & l_data(3)
            ElseIf scriptname = "rakuten_shop" Then         ' 楽天から帰るデータ
                If Not set_rakuten_shop(e.data, l_data) Then
                    Return
                End If
                dGrid = dgRakutenList
                FCnt = RakutenFCnt
                tsStatusLabel1.Text = "ネット検索(楽天) " & read_cnt & "件目 検索中 : (カテゴリ)" & l_data(1) & " : " & l_data(2) & " (会社名)" & l_data(3)

            ElseIf scriptname = "yahoo_shop_category_list" Then         ' yahooカテゴリーデータ取得
                ' Category-list lines are tab-separated: w(0) is shown, w(1) is the category name,
                ' w(2) its total count. Each line grows both arrays by one slot. For example,
                ' CtgyCnt 3 resizes them to indexes 0..3, writes index 3, then makes CtgyCnt 4.
                Dim w As String() = l_data(0).Split(ControlChars.Tab)
                tsStatusLabel1.Text = "カテゴリーリスト(Yahoo) 検索中 " & w(0) & " " & w(1)
                ReDim Preserve CategoryList(CtgyCnt)
                ReDim Preserve TotalDataCnt(CtgyCnt)
                CategoryList(CtgyCnt) = w(1)
                TotalDataCnt(CtgyCnt) = w(2)
                CtgyCnt += 1
                Return
            ElseIf scriptname = "rakuten_shop_category_list" Then       ' 楽天カテゴリーデータ取得
                Dim w As String() = l_data(0).Split(ControlChars.Tab)
                tsStatusLabel1.Text = "カテゴリーリスト(楽天) 検索中 " & w(0) & " " & w(1)
                ReDim Preserve CategoryList(CtgyCnt)
                ReDim Preserve TotalDataCnt(CtgyCnt)
                CategoryList(CtgyCnt) = w(1)
                TotalDataCnt(CtgyCnt) = w(2)
                CtgyCnt += 1
                Return
            Else
                Return
            End If

            '   テーブル作成
            '
            If SearchEng = "Yahoo" Then
                ' The result table is made once, on the first data row for that source. The branch
                ' uses SearchEng, while the parse branch above used scriptname.
                If Not YahooTbl Then
                    YahooTbl = MakeTable(YahooFCnt)
                End If

                DataExport(l_data, YahooFCnt)
            Else
                If Not RakutenTbl Then
                    RakutenTbl = MakeTable(RakutenFCnt)
                End If

                DataExport(l_data, RakutenFCnt)
            End If

            rec_cnt += 1
        End If
    End Sub

    ''' <summary>
    ''' Only asks the script to stop and leaves the wait cursor on. The shown code resets the
    ''' buttons and cursor in StopSyori, which AxScExec1_RecvData calls when "*EXECRET" arrives.
    ''' </summary>
    Private Sub menuStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles menuStop.Click, tsStop.Click
        '   検索中止
        '
        Me.Cursor = Cursors.WaitCursor
        MakeLogList("menuStop_Click ", SearchEng)
        AxScExec1.Stop("")
    End Sub
    ''' <summary>
    ''' Unlocks the controls of both tabs, whichever source ran. It does not clear SearchEng;
    ''' AxScExec1_RecvData does that after calling it.
    ''' </summary>
    Public Sub StopSyori()
        '   検索後停止処理
        '
        exeSearch = False
        dgYahooCtgy.ReadOnly = False
        dgRakutenCtgy.ReadOnly = False
        menuStop.Enabled = False
        tsStop.Enabled = False
        btnYahooView.Enabled = True
        btnRakutenView.Enabled = True
        gbYahoo.Enabled = True
        gbRakuten.Enabled = True
        menuSetting.Enabled = True
        menuCategoryList.Enabled = True
        MakeLogList("StopSyori ", SearchEng)
        tsStatusLabel1.Text = "ネット検索 - 停止中"
        Me.Cursor = Cursors.Default
    End Sub
#End Region

#Region "Excel出力"

    ''' <summary>
    ''' Writes the current tab's query results to temp.csv and opens it with the associated program.
    ''' Does nothing while that tab's search is running.
    ''' </summary>
    Private Sub menuExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles menuExcel.Click, tsExcel.Click
        '   Excelに出力
        '
        If TabControl1.SelectedIndex = 0 Then
            If SearchEng = "Yahoo" Then
                Exit Sub
            End If
            dgYahooCtgy.EndEdit()
        ElseIf TabControl1.SelectedIndex = 1 Then
            If SearchEng = "Rakuten" Then
                Exit Sub
            End If
            dgRakutenCtgy.EndEdit()
        Else
            Exit Sub
        End If
        Try
            Dim sSql, TSQL As String
            ' The count query is made by replacing "*" in the select with "Count(*)". If the SQL
            ' has no "Where", idx is below 0 and the export is refused even when rows exist.
            TSQL = MakeSQL(ViewTable)

            Dim idx As Integer = TSQL.IndexOf("Where")
            sSql = TSQL.Replace("*", "Count(*)")

            '   データ件数の確認
            '
            Dim ocmd As New OleDbCommand(sSql, CN), RCnt As Integer
            Dim oda As OleDbDataReader = ocmd.ExecuteReader
            oda.Read()

            RCnt = oda(0)
            oda.Close()
            If RCnt = 0 Or idx < 0 Then
                MessageBox.Show("出力するデータがありません。", _
                                   "自動検索くん for ネット通販店舗検索", MessageBoxButtons.OK)
                Exit Sub
            End If

            '   ファイル切り離し確認
            '
            If RCnt >= OutDataMax Then
                Dim w As New frmExcel
                w.lblMsg.Text = "データ件数が" & OutDataMax & "件を越えています。" & ControlChars.Cr _
                                & "出力する範囲を指定してください。"
                ' Ceiling division for the number of ranges. For example, RCnt 120000 gives 2 with
                ' remainder 20000, so r is 3: 1 ～ 50000, 50001 ～ 100000 and 100001 ～ 120000.
                ' Exactly 50000 rows gives one range.
                Dim r As Integer = RCnt \ OutDataMax
                If RCnt Mod OutDataMax <> 0 Then
                    r += 1
                End If
                Dim s As String
                For i As Integer = 0 To r - 1
                    s = i * OutDataMax + 1 & " ～ "
                    If (i + 1) * OutDataMax > RCnt Then
                        s = s & RCnt & " 件目"
                    Else
                        s = s & (i + 1) * OutDataMax & " 件目"
                    End If
                    w.lbDataNo.Items.Add(s)
                Next
                w.lbDataNo.SelectedIndex = 0
                w.ShowInTaskbar = False
                w.ShowDialog()
                ' DataNo is read below as the chosen zero-based range and is not assigned in this
                ' branch.
                If w.DialogResult = DialogResult.Cancel Then
                    Exit Sub
                End If
            Else
                ' With DataNo 0 and fewer than OutDataMax rows, the window below covers every row.
                DataNo = 0
            End If

            ' The file is overwritten on each export and written in the system default ANSI code
            ' page.
            Dim sw As New StreamWriter(KensaClass.TempDir & "\temp.csv", False, Encoding.Default)
            Me.Cursor = Cursors.WaitCursor
            Dim No As Integer = 0
            ocmd = New OleDbCommand(TSQL, CN)
            oda = ocmd.ExecuteReader
            ' EmailがHIT?
            Dim EmailNo As Integer
            Dim dGrid As DataGridView
            If ViewTable = "Yahoo" Then
                dGrid = dgYahooList
                ' Index of the e-mail column, left out of both header and rows when MailView is
                ' off. Reader column i is paired with grid column i, so both must keep the same
                ' order.
                EmailNo = 11
            Else
                dGrid = dgRakutenList
                EmailNo = 10
            End If
            If oda.HasRows Then
                '   ヘッダー情報　出力
                Dim FCnt As Integer = dGrid.Columns.Count
                Dim s As String = "行番号," & dGrid.Columns(0).Name
                For i As Integer = 1 To FCnt - 1
                    If i = EmailNo And (Not MailView) Then
                        Continue For
                    End If
                    s = s & "," & dGrid.Columns(i).Name
                Next
                sw.WriteLine(s)
                '   データ情報出力
                Do While oda.Read
                    No += 1
                    ' Writes only rows in the chosen window. With DataNo 1, rows 50001..100000 are
                    ' written, and the loop exits once No passes (1+1)*50000-1 = 99999.
                    If No >= DataNo * OutDataMax + 1 Then
                        ' Commas inside values become full-width commas so they do not split CSV
                        ' columns.
                        s = No & "," & Replace(oda(0), ",", "，")
                        For i As Integer = 1 To FCnt - 1
                            If i = EmailNo And (Not MailView) Then
                                Continue For
                            End If
                            s = s & "," & Replace(oda(i), ",", "，")
                        Next
                        sw.WriteLine(s)
                    End If
                    If No > (DataNo + 1) * OutDataMax - 1 Then
                        Exit Do
                    End If
                Loop
                sw.Close()
            End If
            oda.Close()
            Me.Cursor = Cursors.Default
            System.Diagnostics.Process.Start(KensaClass.TempDir & "\temp.csv")
        Catch ex As Exception
            MessageBox.Show("Excelを起動できません。" & vbCr & "既に起動しているか、作業ファイルが使用中です。", _
                           "自動検索くん for ネット通販店舗検索", MessageBoxButtons.OK)
        End Try
    End Sub
#End Region

End Class
