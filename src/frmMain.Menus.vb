' Handles the main form's menu, toolbar and page buttons, and holds the helpers that parse
' tab-separated shop records, export the current list to CSV, write the run log, prepare folders
' and open the Access database. Shop data lives in the tables TYahooList and TRakutenList, reached
' through the shared connection CN, and each table has its own list grid and page counters.
' Settings changes close the database, then run FindFolder and OpenMDBFile in that order, because
' the database file is copied into SaveDir before the connection opens it. Option Strict Off lets
' reader values, cell values and schema fields convert to Integer, Boolean and String without
' casts.
Option Strict Off
Option Explicit On
Imports System.IO

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "宣言"

    '自動検索


    'ログファイル関連

    'メール表示の確認

    'OLEDB 関連
    'ACCESS


#End Region

#Region "メニュー"

    '保存処理
    Private Sub menuSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuSave.Click, tsSave.Click
        Dim i As Integer
        Dim FCnt As Integer
        ' Tab 0 works with the Yahoo category grid and tab 1 with the Rakuten one, and any other
        ' tab returns at once. EndEdit commits a cell still in edit mode before the query is
        ' built.
        If TabControl1.SelectedIndex = 0 Then
            ' Returns without saving when SearchEng equals the engine that belongs to the selected
            ' tab.
            If SearchEng = "Yahoo" Then
                Exit Sub
            Else
                dgYahooCtgy.EndEdit()
            End If
        ElseIf TabControl1.SelectedIndex = 1 Then
            If SearchEng = "Rakuten" Then
                Exit Sub
            Else
                dgRakutenCtgy.EndEdit()
            End If
        Else
            Exit Sub
        End If

        'データチェック
        Try
            Dim SaveSQL As String
            Dim RepSQL As String
            Dim S As Integer
            ' The query from MakeSQL for the shown table is used twice: once as a count and once
            ' to read the rows.
            SaveSQL = MakeSQL(ViewTable)


            ' S is negative when the query text has no "Where", and that case is treated as
            ' nothing to export.
            S = SaveSQL.IndexOf("Where")

            ' Every "*" in the query becomes "Count(*)", so "Select * From T Where ..." turns into
            ' a one-value count query.
            RepSQL = SaveSQL.Replace("*", "Count(*)")

            Dim Cm As New System.Data.OleDb.OleDbCommand(RepSQL, CN)
            Dim rdr As System.Data.OleDb.OleDbDataReader = Cm.ExecuteReader()
            rdr.Read()
            Dim recordCount As Integer = rdr(0)
            rdr.Close()

            ' With Or both tests are always evaluated, and either a zero count or a query without
            ' Where stops the export.
            If recordCount = 0 Or S < 0 Then
                MessageBox.Show("出力するデータがありません。", "自動検索くん for ネット通販店舗検索", MessageBoxButtons.OK)
                Exit Sub
            End If

            Dim sfdCSV As New SaveFileDialog()


            '初期のディレクトリ
            With sfdCSV
                ' The dialog opens in the configured save folder and proposes the shown table's
                ' name plus "List.csv".
                .InitialDirectory = KensaClass.SaveDir
                .AddExtension = True
                .Filter = "csv files (*.csv)|*.csv|All files (*.*)|*.*"
                .FileName = ViewTable & "List.csv"
            End With
            '//ダイアログを表示して、[保存]ボタンをクリックした後の処理
            If sfdCSV.ShowDialog() = DialogResult.Cancel Then
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor

            Dim filename As String
            Dim fileext As String
            Dim fileMain As String
            Dim FNo As Integer

            filename = sfdCSV.FileName
            fileext = Path.GetExtension(filename)
            ' fileMain is the chosen path without its extension and is used to build numbered file
            ' names such as "TYahooListList-1.csv".
            fileMain = filename.Substring(0, filename.Length - fileext.Length)

            FNo = 0

            ' When the count reaches OutDataMax the output is split, and numbering starts at 1
            ' instead of using the chosen name. With OutDataMax 1000 and 2500 rows, files -1, -2
            ' and -3 get 1000, 1000 and 500 rows. With fewer than 1000 rows there is a single file
            ' under the chosen name.
            If recordCount >= OutDataMax Then FNo = 1
            Dim sw As StreamWriter

            If FNo = 0 Then
                sw = New StreamWriter(filename, False, System.Text.Encoding.Default)
            Else
                sw = New StreamWriter(fileMain & "-" & CStr(FNo) & fileext, False, System.Text.Encoding.Default)
                FNo = FNo + 1
            End If

            'ファイル出力

            Dim dgView As DataGridView
            ' InsertMail is the grid index of the mail column: 11 for Yahoo and 10 for Rakuten,
            ' matching the order set in the header routines below.
            Dim InsertMail As Integer

            If ViewTable = "Yahoo" Then
                dgView = dgYahooList
                InsertMail = 11
            Else
                dgView = dgRakutenList
                InsertMail = 10
            End If
            ' The original query is run again to stream the rows. Reader column i must line up
            ' with grid column i for the header and the data to match.
            Cm = New System.Data.OleDb.OleDbCommand(SaveSQL, CN)
            rdr = Cm.ExecuteReader()

            Dim FLine As Integer = 0
            Dim NLine As Integer
            Dim FWStr As String

            NLine = 0
            Do While rdr.Read()
                NLine = NLine + 1
                ' FLine is 0 at the first row and again after every split, so each output file
                ' starts with its own header line.
                If FLine = 0 Then
                    FCnt = dgView.Columns.Count
                    '先頭行  
                    FWStr = "行番号," & dgView.Columns(0).Name
                    For i = 1 To FCnt - 1
                        'メール表示なしでメール項目の時
                        If i = InsertMail And MailView = False Then
                            Continue For
                        End If
                        FWStr = FWStr & "," & dgView.Columns(i).Name
                    Next
                    sw.WriteLine(FWStr)
                End If

                '1行カンマ変換処理
                FWStr = NLine & "," & Replace(rdr(0), ",", "，")
                For i = 1 To FCnt - 1
                    'メール表示なしでメール(あればインサート項目)
                    If i = InsertMail And MailView = False Then
                        Continue For
                    End If
                    FWStr = FWStr & "," & Replace(rdr(i), ",", "，")
                Next
                sw.WriteLine(FWStr)
                FLine = FLine + 1
                'ファイル溢れ対策
                If FLine >= OutDataMax And NLine < recordCount Then
                    sw.Close()
                    sw = New StreamWriter(fileMain & "-" & CStr(FNo) & fileext, False, System.Text.Encoding.Default)
                    FNo = FNo + 1
                    FLine = 0

                End If

            Loop
            rdr.Close()
            ' Any failure in counting, writing or reading falls to the catch, which shows a single
            ' failure message.
            sw.Close()
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            MessageBox.Show("正常に保存できませんでした。", "自動検索くん for ネット通販店舗検索", MessageBoxButtons.OK)
        End Try

    End Sub

    '//アプリケーションの終了
    Private Sub menuExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuExit.Click
        ' Closing the main form ends the application through the normal form closing events.
        Me.Close()

    End Sub

    Private Sub menuYahooTop_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuYahooTop.Click
        ' Process.Start with an address opens it in the system's default browser.
        System.Diagnostics.Process.Start("http://store.auctions.yahoo.co.jp/jp/show/store_category_list")
    End Sub

    Private Sub menuRakutenTop_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuRakutenTop.Click
        System.Diagnostics.Process.Start("http://www.rakuten.co.jp/shop")
    End Sub

    Private Sub menuSetting_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuSetting.Click
        ' Settings can't be changed while a search runs. The open database is closed first so the
        ' settings dialog runs with no connection holding it.
        If exeSearch = True Then Exit Sub           '検索中であることを追加
        '//開いているmdbファイルを閉じる
        CloseMDBFile()

        Dim fs As New frmSetting
        fs.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        '起動位置
        fs.StartPosition = FormStartPosition.CenterScreen

        fs.ShowInTaskbar = False        '//タスクバーに表示しない
        ' Modal: the lines after this run only once the settings dialog is closed.
        fs.ShowDialog()
        '//フォルダの確認
        FindFolder()
        'ACCESSデータファイル再接続
        OpenMDBFile()
        ' Both list grids are emptied after reconnecting, because their rows came from the
        ' previous database.
        dgYahooList.Rows.Clear()
        dgRakutenList.Rows.Clear()
    End Sub


    Private Sub menuHelp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuHelp.Click
        System.Diagnostics.Process.Start("http://www.maker.example/seihin/KensakunITP/KensakunNetShopHelp.html")
    End Sub

    Private Sub menuHomePage_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuHomePage.Click
        System.Diagnostics.Process.Start("http://www.maker.example/")
    End Sub

    Private Sub menuVerNum_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuVerNum.Click
        Dim fv As New frmVersion
        fv.ShowInTaskbar = False        '//タスクバーに表示しない
        fv.ShowDialog()

    End Sub

    Private Sub tsMenuStrFind_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' The find form is created again only if it was never made or has been disposed by
        ' closing, so one instance is reused otherwise.
        If fStrFind Is Nothing OrElse fStrFind.IsDisposed Then
            fStrFind = New frmStrFind

        End If

        fStrFind.ShowInTaskbar = False        '//タスクバーに表示しない
        fStrFind.ShowDialog()
    End Sub


    Private Sub tsMenuCopy_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsMenuCopy.Click
        ' Copies the selected cells of the list for the shown table. Any other ViewTable value
        ' copies nothing.
        If ViewTable = "Yahoo" Then
            Clipboard.SetDataObject(dgYahooList.GetClipboardContent())
        ElseIf ViewTable = "Rakuten" Then
            Clipboard.SetDataObject(dgRakutenList.GetClipboardContent())
        End If

    End Sub
#End Region

    Private Sub btnYTop_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnYTop.Click

        ' Page counters are 1-based, and DataView loads one page of YDataMax rows into the emptied
        ' grid. Top and Before are disabled on page 1, and Next and Last are enabled only when
        ' more pages exist.
        dgYahooList.Rows.Clear()
        YPageCnt = 1
        DataView("TYahooList", YPageCnt, YDataMax)
        lblYPage.Text = CStr(YPageCnt) & "/" & CStr(YPageMax)
        If YPageMax > 1 Then
            btnYNext.Enabled = True
            btnYLast.Enabled = True
        End If
        btnYTop.Enabled = False
        btnYBefore.Enabled = False

    End Sub

    Private Sub btnYBefore_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnYBefore.Click

        dgYahooList.Rows.Clear()
        ' Before stays disabled on page 1, so through these buttons the counter does not go below
        ' 1.
        YPageCnt = YPageCnt - 1
        DataView("TYahooList", YPageCnt, YDataMax)
        lblYPage.Text = CStr(YPageCnt) & "/" & CStr(YPageMax)
        If YPageCnt = 1 Then
            btnYTop.Enabled = False
            btnYBefore.Enabled = False
        End If
        btnYNext.Enabled = True
        btnYLast.Enabled = True
    End Sub

    Private Sub btnYNext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnYNext.Click

        dgYahooList.Rows.Clear()
        ' With YPageMax 3, Next from page 2 loads page 3 and disables Next and Last.
        YPageCnt = YPageCnt + 1
        DataView("TYahooList", YPageCnt, YDataMax)
        lblYPage.Text = CStr(YPageCnt) & "/" & CStr(YPageMax)
        If YPageCnt = YPageMax Then
            btnYNext.Enabled = False
            btnYLast.Enabled = False
        End If
        btnYTop.Enabled = True
        btnYBefore.Enabled = True
    End Sub


    Private Sub btnYLast_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnYLast.Click
        dgYahooList.Rows.Clear()
        ' Jumps straight to the final page, so only Top and Before stay usable.
        YPageCnt = YPageMax
        DataView("TYahooList", YPageCnt, YDataMax)
        lblYPage.Text = CStr(YPageCnt) & "/" & CStr(YPageMax)
        btnYTop.Enabled = True
        btnYBefore.Enabled = True
        btnYNext.Enabled = False
        btnYLast.Enabled = False

    End Sub


    Private Sub btnRTop_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRTop.Click
        ' The Rakuten paging buttons mirror the Yahoo ones, using RPageCnt, RPageMax and RDataMax
        ' on TRakutenList.
        dgRakutenList.Rows.Clear()

        '//検索数を設定
        RPageCnt = 1                '//検索開始番号

        DataView("TRakutenList", RPageCnt, RDataMax)
        lblRPage.Text = CStr(RPageCnt) & "/" & CStr(RPageMax)
        If RPageMax > 1 Then
            btnRNext.Enabled = True
            btnRLast.Enabled = True
        End If
        btnRTop.Enabled = False
        btnRBefore.Enabled = False

    End Sub


    Private Sub btnRBefore_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRBefore.Click
        dgRakutenList.Rows.Clear()
        ' Reaching page 1 disables Top and Before. Next and Last are re-enabled because a later
        ' page now exists.
        RPageCnt = RPageCnt - 1
        DataView("TRakutenList", RPageCnt, RDataMax)
        lblRPage.Text = CStr(RPageCnt) & "/" & CStr(RPageMax)
        If RPageCnt = 1 Then
            btnRTop.Enabled = False
            btnRBefore.Enabled = False
        End If
        btnRNext.Enabled = True
        btnRLast.Enabled = True

    End Sub

    Private Sub btnRNext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRNext.Click
        dgRakutenList.Rows.Clear()
        ' Reaching RPageMax disables Next and Last, so the counter never passes the last page.
        RPageCnt = RPageCnt + 1
        DataView("TRakutenList", RPageCnt, RDataMax)
        lblRPage.Text = CStr(RPageCnt) & "/" & CStr(RPageMax)
        If RPageCnt = RPageMax Then
            btnRNext.Enabled = False
            btnRLast.Enabled = False
        End If
        btnRTop.Enabled = True
        btnRBefore.Enabled = True

    End Sub


    Private Sub btnRLast_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRLast.Click
        dgRakutenList.Rows.Clear()
        ' Sets the page to RPageMax and leaves only the backward buttons enabled.
        RPageCnt = RPageMax
        DataView("TRakutenList", RPageCnt, RDataMax)
        lblRPage.Text = CStr(RPageCnt) & "/" & CStr(RPageMax)
        btnRTop.Enabled = True
        btnRBefore.Enabled = True
        btnRNext.Enabled = False
        btnRLast.Enabled = False
    End Sub

    '//Yahooの情報を取り出す
    Private Function set_yahoo_shop(ByVal linedata As String, ByRef retdata As String()) As Boolean
        Dim i As Integer
        Dim sepstr(), AddStr(), str2() As String

        ' The input line is tab-separated. Only selected field positions are read, and the
        ' positions in between are not used.
        sepstr = linedata.Split(ControlChars.Tab)
        ' ReDim gives sepstr.Length + 1 slots. Only the first 19 are filled here and the rest stay
        ' Nothing.
        ReDim AddStr(sepstr.Length)

        i = 0

        ' When rec_cnt is 0 the grid's column names are set before the first record is parsed,
        ' whether or not parsing succeeds.
        If rec_cnt = 0 Then
            YahooHeaderView()       '//ヘッダの表示
        End If

        i = 0
        Try
            ' Field 0 is the row number. A non-numeric value fails the implicit conversion and
            ' lands in the catch like a missing field.
            read_cnt = sepstr(0)                  '//行数取得 
            AddStr(i) = sepstr(1).Trim            '//ショップID取得()
            i = i + 1
            '「 (AAA)BBBB」部分の分割 
            str2 = sepstr(4).Split("(")
            ' Field 4 holds a category and a store name split at "(". For "Books (Store A)" the
            ' category is "Books", and the store is "Store A" after the trailing ")" is trimmed.
            AddStr(i) = str2(0).Trim          '//カテゴリー取得
            i = i + 1
            AddStr(i) = str2(1).Trim(")")     '//店舗名
            i = i + 1
            ' Fields 6 to 30 are read at every other position, and 31 and 32 are read in a row. A
            ' line with fewer than 33 fields throws and is logged.
            AddStr(i) = sepstr(6).Trim    '//会社名
            i = i + 1
            AddStr(i) = sepstr(8).Trim     '//代表者
            i = i + 1
            AddStr(i) = sepstr(9).Trim    '//本店〒
            i = i + 1
            AddStr(i) = sepstr(11).Trim     '//本店住所

            i = i + 1
            AddStr(i) = sepstr(12).Trim     '//業務地〒
            i = i + 1
            AddStr(i) = sepstr(14).Trim     '//業務地住所
            i = i + 1
            AddStr(i) = sepstr(16).Trim     '//電話
            i = i + 1
            AddStr(i) = sepstr(18).Trim     '//ファックス
            i = i + 1
            AddStr(i) = sepstr(20).Trim     '//Eﾒｰﾙ
            i = i + 1
            AddStr(i) = sepstr(22).Trim     '//URL
            i = i + 1
            AddStr(i) = sepstr(24).Trim     '//担当部署
            i = i + 1
            AddStr(i) = sepstr(26).Trim     '//担当者
            i = i + 1
            AddStr(i) = sepstr(28).Trim     '//営業時間
            i = i + 1
            AddStr(i) = sepstr(30).Trim     '//概要
            i = i + 1
            AddStr(i) = sepstr(31).Trim     '//免許
            i = i + 1
            AddStr(i) = sepstr(32).Trim     '//更新時間
            i = i + 1
            ' retdata is set only on success. On failure the caller's array is left as it was.
            retdata = AddStr                '//取得データの確認
            set_yahoo_shop = True
        Catch ex As Exception
            ' The whole raw line is logged so the bad record can be found, and False tells the
            ' caller to skip it.
            MakeLogList("Yahoo ErrorData =", linedata)
            set_yahoo_shop = False
        End Try

    End Function
    '//Rakutenの情報を取り出す
    Private Function set_rakuten_shop(ByVal linedata As String, ByRef retdata As String()) As Boolean
        Dim i As Integer

        Dim sepstr(), AddStr(), str2() As String
        'カテゴリ処理 
        sepstr = linedata.Split(ControlChars.Tab)
        ReDim AddStr(sepstr.Length)     '//データ配列を作成

        '先頭行
        i = 0

        ' As with Yahoo, the Rakuten column names are set when rec_cnt is 0.
        If rec_cnt = 0 Then
            RakutenHeaderView()
        End If

        i = 0
        Try
            read_cnt = sepstr(0)                  '//行数取得 
            AddStr(i) = sepstr(1).Trim           '//ショップID取得()
            i = i + 1
            ' Field 2 is split at ">": "Food>Sweets" gives the major class "Food" and the minor
            ' class "Sweets". A value without ">" throws on str2(1).
            str2 = sepstr(2).Split(">")
            AddStr(i) = str2(0).Trim          '//大分類取得
            i = i + 1
            AddStr(i) = str2(1).Trim          '//小分類取得 
            i = i + 1
            AddStr(i) = sepstr(4).Trim    '//会社名 
            i = i + 1
            AddStr(i) = sepstr(6).Trim    '//〒
            i = i + 1
            AddStr(i) = sepstr(7).Trim     '//店舗住所
            i = i + 1
            AddStr(i) = sepstr(9).Trim     '//電話
            i = i + 1
            AddStr(i) = sepstr(11).Trim     'ファックス
            i = i + 1
            AddStr(i) = sepstr(13).Trim     '//代表者
            i = i + 1
            AddStr(i) = sepstr(15).Trim     '//担当者
            i = i + 1
            AddStr(i) = sepstr(17).Trim    '//Eﾒｰﾙ
            i = i + 1
            AddStr(i) = sepstr(18).Trim     '//更新時間
            i = i + 1
            ' Field 19 fills slot 12, the last of the 13 values, which lines up with the "作成時間"
            ' column.
            AddStr(i) = sepstr(19).Trim
            i = i + 1

            retdata = AddStr                '//取得データの確認
            set_rakuten_shop = True
        Catch ex As Exception
            ' The log entry adds the exception text and field 2 when it exists, since a category
            ' value without ">" is one way parsing fails.
            MakeLogList("Rakuten ErrorData =", linedata & " " & ex.Message & " " & If(sepstr.Length > 2, sepstr(2), ""))
            set_rakuten_shop = False
        End Try


    End Function

    ' Yahooのヘッダ文字列設定
    Private Sub YahooHeaderView()
        Dim i As Integer

        i = 0

        ' Renames existing grid columns in place, so the grid needs at least 20 columns. These
        ' names also become the CSV header row when saving.
        dgYahooList.Columns(i).Name = "ショップID"
        i = i + 1

        dgYahooList.Columns(i).Name = "カテゴリ"
        i = i + 1

        dgYahooList.Columns(i).Name = "店舗名"
        i = i + 1

        dgYahooList.Columns(i).Name = "会社名"
        i = i + 1

        dgYahooList.Columns(i).Name = "代表者"
        i = i + 1

        dgYahooList.Columns(i).Name = "本店〒"
        i = i + 1

        dgYahooList.Columns(i).Name = "本店住所"
        i = i + 1

        dgYahooList.Columns(i).Name = "業務地〒"
        i = i + 1

        dgYahooList.Columns(i).Name = "業務地住所"
        i = i + 1

        dgYahooList.Columns(i).Name = "電話"
        i = i + 1

        dgYahooList.Columns(i).Name = "ファックス"
        i = i + 1

        dgYahooList.Columns(i).Name = "メール"
        i = i + 1

        dgYahooList.Columns(i).Name = "URL"
        i = i + 1

        dgYahooList.Columns(i).Name = "担当部署"
        i = i + 1

        dgYahooList.Columns(i).Name = "担当者"
        i = i + 1

        dgYahooList.Columns(i).Name = "営業時間"
        i = i + 1

        dgYahooList.Columns(i).Name = "会社概要備考欄"
        i = i + 1

        dgYahooList.Columns(i).Name = "免許情報"
        i = i + 1

        dgYahooList.Columns(i).Name = "更新時間"
        i = i + 1

        ' Column 19 has no counterpart among the 19 values that set_yahoo_shop fills in slots 0 to
        ' 18.
        dgYahooList.Columns(i).Name = "作成時間"
        i = i + 1
    End Sub


    ' Rakutenのヘッダ文字列設定
    Private Sub RakutenHeaderView()
        Dim i As Integer

        i = 0

        ' 13 names for columns 0 to 12. "メール" is at index 10, the index the save routine skips
        ' when mail display is off.
        dgRakutenList.Columns(i).Name = "ショップID"
        i = i + 1

        dgRakutenList.Columns(i).Name = "大分類"
        i = i + 1

        dgRakutenList.Columns(i).Name = "小分類"
        i = i + 1

        dgRakutenList.Columns(i).Name = "会社名"
        i = i + 1

        dgRakutenList.Columns(i).Name = "郵便番号"
        i = i + 1

        dgRakutenList.Columns(i).Name = "住所"
        i = i + 1

        dgRakutenList.Columns(i).Name = "電話"
        i = i + 1

        dgRakutenList.Columns(i).Name = "ファックス"
        i = i + 1

        dgRakutenList.Columns(i).Name = "代表者"
        i = i + 1

        dgRakutenList.Columns(i).Name = "担当者"
        i = i + 1

        dgRakutenList.Columns(i).Name = "メール"
        i = i + 1

        dgRakutenList.Columns(i).Name = "更新時間"
        i = i + 1

        dgRakutenList.Columns(i).Name = "作成時間"
        i = i + 1

    End Sub

    Private Function SaveCSVFile(ByVal FileName As String, ByVal ViewTable As String) As Boolean
    End Function

    '//Iniファイルの読み込み
    Private Sub ReadIniFile()
        Dim openfound As Boolean
        openfound = False
        ' The settings file is read from the current directory, and a failed read is treated like
        ' a missing file.
        If File.Exists("KensakunVB.xml") Then
            openfound = KensaClass.IniReader()
        End If
        If openfound = False Then
            MessageBox.Show("初期設定を行います(初めて動かしたときのみ表示)", "自動検索くん for ネット通販店舗検索")

            '//ファイルが存在しない
            '//初期設定フォームの表示
            '//デフォルトの設定をいれる
            KensaClass.SaveDir = Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\Kensakun-shop-sample"
            ' GetTempPath ends with a separator, so the folder name is appended directly.
            KensaClass.TempDir = Path.GetTempPath() & "Kensakun-shop-sample"
            ' Both category update times start at a fixed past date.
            KensaClass.YCtgyUpdate = DateTime.Parse("2000/01/01")       '/取得時間都合が悪い
            KensaClass.RCtgyUpdate = DateTime.Parse("2000/01/01")

            '//設定のコピー
            Dim fs As New frmSetting
            fs.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
            '起動位置
            fs.StartPosition = FormStartPosition.CenterScreen

            fs.ShowInTaskbar = False        '//タスクバーに表示しない
            ' If the first-run setup is cancelled, the sub returns before folders are checked or
            ' created.
            If fs.ShowDialog() = DialogResult.Cancel Then Exit Sub

        End If
        '//フォルダの確認
        FindFolder()

    End Sub

    'スクリプトファイル作成
    '   param.txtファイルを作成する
    '//2006.8.20 csv追加
    '//2006.9.17　ショップリストCSV削除
    Private Function MakeScriptFile(ByVal SearchEng As String) As Boolean
        Dim ScriptPath As String     '//スクリプトパス
        Dim ParamData As String     '//paramデータ
        Dim dgCtgy As DataGridView   'カテゴリーのデータグリッド

        Dim ctgyCnt As Integer          'カテゴリ数
        Dim iCtgy As Integer

        Dim ParamWriter As StreamWriter   '//検索実行ファイル
        Dim SeCategoryName As String
        ' The file is written to the current directory as "paramYahoo.txt" or "paramRakuten.txt"
        ' and overwrites any earlier one.
        ScriptPath = "param" & SearchEng & ".txt"
        Try
            ctgyCnt = 0

            ParamWriter = New StreamWriter(ScriptPath, False, System.Text.Encoding.Default)

            If SearchEng = "Yahoo" Then
                dgCtgy = Me.dgYahooCtgy
            Else
                dgCtgy = Me.dgRakutenCtgy
            End If
            ' Only rows whose column 1 value is True are written, one line each. With no rows
            ' checked, the file is empty and the function still returns True.
            For iCtgy = 0 To dgCtgy.RowCount - 1
                If dgCtgy.Item(1, iCtgy).Value Then
                    SeCategoryName = dgCtgy.Item(2, iCtgy).Value
                    ' Half-width and full-width spaces are removed from the category name in
                    ' column 2.
                    SeCategoryName = SeCategoryName.Replace(" ", "")
                    SeCategoryName = SeCategoryName.Replace("　", "")
                    ParamData = "CAT=" & SeCategoryName & ","

                    ParamData = ParamData & dgCtgy.Item(5, iCtgy).Value
                    ParamWriter.WriteLine(ParamData)
                End If
            Next

            ParamWriter.Close()
            MakeScriptFile = True
        Catch ex As Exception
            ' The writer is closed on failure too, and False is returned after a message that the
            ' search can't start.
            If ParamWriter IsNot Nothing Then ParamWriter.Close()
            MessageBox.Show(ScriptPath & "が作成できませんでした。検索を開始できません。", "自動検索くん for ネット通販店舗検索")
            MakeScriptFile = False
        End Try
    End Function


    '//ログ関連
    Private Function MakeLogList(ByVal type As String, Optional ByVal data As String = "") As Boolean
        Dim ViewLogStr As String    '//表示文字列
        Dim sw As StreamWriter   '//検索実行ファイル
        ' When LogFlag is off nothing is written and the function returns False.
        If LogFlag = True Then
            MakeLogList = False
            Try
                Select Case type
                    ' "First" records the start time in MakeLogDay and creates or truncates the
                    ' log file.
                    Case "First"
                        MakeLogDay = DateTime.Now
                        ViewLogStr = "*** Kensakun2 Start ***  " & DateTime.Now
                        ' The file name is built from MakeLogDay's month and day without padding.
                        ' Later entries use the same file even after the day changes, because
                        ' MakeLogDay is set only here.
                        sw = New StreamWriter(New FileStream(KensaClass.TempDir & "\log\kensakun" & MakeLogDay.Month & "-" & MakeLogDay.Day & ".txt", FileMode.Create))
                    Case "End"
                        ViewLogStr = "*** Kensakun2 End ***  " & DateTime.Now
                        sw = New StreamWriter(New FileStream(KensaClass.TempDir & "\log\kensakun" & MakeLogDay.Month & "-" & MakeLogDay.Day & ".txt", FileMode.Append))
                    ' Other entries get an HH:mm prefix followed by the type and the data. They
                    ' append to the file, which needs the log folder that FindFolder creates.
                    Case Else
                        ViewLogStr = String.Format("{0:HH:mm}", DateTime.Now) & " " & type & data
                        sw = New StreamWriter(New FileStream(KensaClass.TempDir & "\log\kensakun" & MakeLogDay.Month & "-" & MakeLogDay.Day & ".txt", FileMode.Append))
                End Select
                lbLogList.Items.Add(ViewLogStr)
                sw.WriteLine(ViewLogStr)
                sw.Close()
                MakeLogList = True

            Catch ex As Exception
                MsgBox("エラー ログファイルが開けません")
                ' After one failure logging stays off for the rest of the run, so the error
                ' message appears only once.
                LogFlag = False
            End Try

        End If
    End Function

    'フォルダの確認・作成
    Private Sub FindFolder()

        '//配下のフォルダ作成
        If Directory.Exists(KensaClass.SaveDir) = False Then
            ' CreateDirectory also creates any missing parent folders.
            Directory.CreateDirectory(KensaClass.SaveDir)
        End If

        If Directory.Exists(KensaClass.TempDir) = False Then
            Directory.CreateDirectory(KensaClass.TempDir)
        End If

        ' The log folder must exist before MakeLogList opens its file.
        If Directory.Exists(KensaClass.TempDir & "\log") = False Then
            Directory.CreateDirectory(KensaClass.TempDir & "\log")
        End If


        '//mdbファイルの確認
        Dim desFolder As String
        Dim srcFolder As String

        desFolder = KensaClass.SaveDir & "\ShopList.mdb"
        srcFolder = Directory.GetCurrentDirectory() & "\initshoplist.mdb"
        ' The template database from the current directory is copied only when ShopList.mdb is
        ' missing, so an existing database is never overwritten.
        If File.Exists(desFolder) = False Then
            Try
                ' A failed copy shows a message and continues, so the following OpenMDBFile call
                ' may fail to connect.
                File.Copy(srcFolder, desFolder)
            Catch
                MsgBox("初期化エラー：データベースをコピーできません")
            End Try
        End If

    End Sub

#Region "MySQL"
    '//MDBデータベースに接続する
    Private Function OpenMDBFile() As Boolean

        '//ACCESSデータベース接続

        YahooTbl = False
        ' Both table flags are cleared first, so they report only the tables found by this
        ' connection.
        RakutenTbl = False

        CN = New System.Data.OleDb.OleDbConnection()
        ' A new connection object replaces CN each time, which is why the settings menu closes the
        ' old one before calling this.
        CN.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & KensaClass.SaveDir & "\ShopList.mdb" &
          "; Jet OLEDB:Database Password=YOUR_DB_PASSWORD"
        Try
            CN.Open()
            ' The restriction array limits the schema rows to user tables, and field 2 of each row
            ' is the table name.
            Dim tables As DataTable = CN.GetOleDbSchemaTable(
              System.Data.OleDb.OleDbSchemaGuid.Tables,
              New Object() {Nothing, Nothing, Nothing, "TABLE"})
            For Each tableRow As DataRow In tables.Rows
                If tableRow(2) = "TYahooList" Then YahooTbl = True
                If tableRow(2) = "TRakutenList" Then RakutenTbl = True
            Next
            OpenMDBFile = True
        Catch ex As Exception
            ' Answering Yes returns False. Answering No returns True but sets ApplExit.
            If MessageBox.Show("データベースに接続できません。" & ControlChars.Cr & "アプリケーションの再設定を行いますか？",
              "自動検索くん for ネット通販店舗検索", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                OpenMDBFile = False
            Else
                OpenMDBFile = True
                ApplExit = True
            End If
        End Try

    End Function
    Private Function OpenMySQL() As Boolean


    End Function

#End Region

End Class
