Imports System.Threading
Imports System.Web
Imports System.Xml.XPath
Imports System.Text.RegularExpressions
Imports System.Data.OleDb
Imports Microsoft.Win32

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 既に起動しているかをチェックする
    ''' </summary>
    ''' <returns>起動していればTrue</returns>
    ''' <remarks></remarks>
    Shared Function PrevInstance() As Boolean

        'プロセスの名前での確認する
        Dim myProcessName As String = System.Diagnostics.Process.GetCurrentProcess.ProcessName
        'プロセス名検索すれば1個のはず
        If System.Diagnostics.Process.GetProcessesByName(myProcessName).Length > 1 Then
            'すでに起動していると判断する
            Return True
        End If
        Return False

    End Function

    ''' <summary>
    ''' Runs start-up in a fixed order: read the mode, settings and update notice, show the trial
    ''' notice and start its timer, pass the server check, set up the grids, open the database, and
    ''' then load or refresh both category lists. A failed step that exits early skips everything
    ''' after it.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim bt As Integer
        Dim dbOpened As Boolean
        Dim frmSet As frmSetting

        MailView = False
        ApplExit = False
        LogFlag = True
        '実行モードを得る
        bt = InStr(Environment.CommandLine, "-mode=")
        ' InStr is 1-based, so the number starts at zero-based index bt+5. In "app -mode=7", "-"
        ' is at position 5 and Substring(10) is "7". Any text after the number makes the parse
        ' fail, which sets Mode to 0.
        If bt > 0 Then
            Try
                Mode = Integer.Parse(Environment.CommandLine.Substring(bt + 5))
            Catch
                Mode = 0
            End Try
        End If

        Me.Text = "自動検索くん for ネット通販店舗検索"
        If Mode = 12481632 Then
            Me.Text = Me.Text & "    メンテナンスモード Mode=" & Mode
        End If
        'メール関連初期化
        MailView = False
        ReadIniFile()
        Call CheckVersion()

        Me.Text = Me.Text & "    (試用版)"
        Call MessageBox.Show("試用版につき、以下の制限があります。" & vbCr & _
            vbCr & "・１カテゴリーにつき受信できるデータは100件までです。" & vbCr & _
            "・データの一部を***で消去しています。" & vbCr & _
            "・３０分で自動終了します。" & vbCr & _
             "プロキシサーバをご使用の場合は、メニューの設定でプロキシの設定を行ってください", _
             "自動検索くん for ネット通販店舗検索")
        ' 1,800,000 ms is 30 minutes, the limit the trial notice gives.
        Timer1.Interval = 1800000
        Timer1.Enabled = True

        ' Fixed trial credentials go to CheckAuth. A False result exits the application before any
        ' grid or database set-up.
        KensaClass.UserName = "SAMPLE"
        KensaClass.PassWd = "-1"
        If CheckAuth() = False Then
            Application.Exit()
            Exit Sub
        End If

        '上下二分割のウインドウを標準状態に戻す
        Me.WindowState = FormWindowState.Normal
        TabControl1.Dock = DockStyle.Fill
        'ステータスバー初期化
        tsStatusLabel1.Text = "ネット検索 - 停止中"
        'データグリッドビュー初期化
        With dgYahooCtgy
            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightGray
        End With
        With dgRakutenCtgy
            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightGray
        End With
        ' The result grids get fixed column counts of 20 and 13, with sorting turned off on every
        ' column so a header click does not reorder rows.
        With dgYahooList
            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightGray
            .ColumnCount = 20
            .RowHeadersWidth = 80
            For Each cell As DataGridViewColumn In .Columns
                cell.SortMode = DataGridViewColumnSortMode.NotSortable
            Next
            .Columns(YahooFCnt).DefaultCellStyle.Format = "G"
        End With
        With dgRakutenList
            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightGray
            .ColumnCount = 13
            .RowHeadersWidth = 80
            For Each cell As DataGridViewColumn In .Columns
                cell.SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        End With

        ' These column indexes depend on the column counts set just above.
        If MailView = False Then
            dgYahooList.Columns(11).Visible = False
            dgRakutenList.Columns(10).Visible = False
        End If


        'アクセスログテーブルを作成
        If MakeLogList("First", "") = False Then
            Exit Sub
        End If
        'データベースファイルのオープン検査
        dbOpened = False
        ' OpenMDBFile is retried each time the settings dialog closes. The loop has no other exit,
        ' so ApplExit is checked only after a database has opened.
        Do While Not dbOpened
            dbOpened = OpenMDBFile()
            If Not dbOpened Then
                frmSet = New frmSetting()
                frmSet.FormBorderStyle = FormBorderStyle.FixedSingle
                frmSet.StartPosition = FormStartPosition.CenterScreen
                frmSet.ShowInTaskbar = False
                frmSet.ShowDialog()
            End If
        Loop
        If ApplExit = True Then
            Application.Exit()
            Exit Sub
        End If
        If KensaClass.UsedMySQL = True Then OpenMySQL()
        FieldSizeGet()

        Call YahooHeaderView()  'ヘッダーの設定
        Call RakutenHeaderView()  'ヘッダーの設定

        exeSearch = False
        SearchEng = ""
        TableName = ""
        'デフォルトを Yahoo に設定
        ViewTable = "Yahoo"
        menuStop.Enabled = False
        tsStop.Enabled = False
        initok = True
        tsYMenu.Enabled = False
        tsRMenu.Enabled = False
        lblYDataMax.Text = ""
        lblRDataMax.Text = ""
        lblYPage.Text = ""
        lblRPage.Text = ""
        lblYCtgyCnt.Text = ""
        lblRCtgyCnt.Text = ""
        Dim kakunin As DateTime
        ' The list is stale once its stamp plus one month is earlier than today. A stamp exactly
        ' one month old equals today and is not offered; one a day older is.
        kakunin = KensaClass.YCtgyUpdate.AddMonths(1) 'カテゴリーテーブルの更新を１月毎に
        If (DateTime.Compare(kakunin, DateTime.Today) < 0) Then
            If MessageBox.Show("Ｙａｈｏｏのカテゴリー情報を最新のものにしますか？", _
             "自動検索くん for ネット通販店舗検索", _
             MessageBoxButtons.OKCancel) = DialogResult.OK Then
                ' The shared arrays are cut to one element before the fetch. The stamp becomes
                ' today once CtgyUpdater returns. Declining shows the stored list instead.
                ReDim CategoryList(0)
                ReDim TotalDataCnt(0)
                Call CtgyUpdater("Yahoo")
                KensaClass.YCtgyUpdate = DateTime.Today
            Else
                Call CategoryView("Yahoo")
            End If
        Else
            Call CategoryView("Yahoo")
        End If
        ' Same monthly check for the second site, using its own stamp.
        kakunin = KensaClass.RCtgyUpdate.AddMonths(1) 'カテゴリーテーブルの更新を１月毎に
        If (DateTime.Compare(kakunin, DateTime.Today) < 0) Then
            If MessageBox.Show("楽天のカテゴリー情報を最新のものにしますか？", _
             "自動検索くん for ネット通販店舗検索", _
             MessageBoxButtons.OKCancel) = DialogResult.OK Then
                ReDim CategoryList(0)
                ReDim TotalDataCnt(0)
                Call CtgyUpdater("Rakuten")
                KensaClass.RCtgyUpdate = DateTime.Today
            Else
                Call CategoryView("Rakuten")
            End If
        Else
            Call CategoryView("Rakuten")
        End If

    End Sub


    ''' <summary>
    ''' Returns True only when the reply contains "result=SAMPLE". The name and key are URL-encoded
    ''' so characters such as &amp; or = cannot split the query.
    ''' </summary>
    Public Function CheckAuth()
        Dim serverpage As Object
        Dim UserID
        Dim EncPassWD
        Dim Res As Object

        UserID = HttpUtility.UrlEncode(KensaClass.UserName)
        EncPassWD = HttpUtility.UrlEncode(KensaClass.PassWd)
        serverpage = GetWebPage("http://www.shopsearch-vendor.example/AppAbout/NetShop/KensakunNetShopAuth.php?id=" _
             & UserID & "&key=" & EncPassWD)
        If InStr(CStr(serverpage), "result=SAMPLE") <> 0 Then
            Res = True
        Else
            Res = False
        End If
        Return Res
    End Function

    '更新チェック
    Public Sub CheckVersion()
        Try
            Dim m As Match
            Dim newver As Double
            Dim curver As Double
            Dim reg As Regex
            ' 正規表現を作成します。
            Dim serverpage As String = GetWebPage("http://www.shopsearch-vendor.example/AppAbout/NetShop/KensakunNetShopSampleUPdateCheck.php")
            reg = New Regex(".*CurVer=V([0-9\.]*).*")
            m = reg.Match(serverpage)
            If IsNothing(m.Groups(1).Value) Then
                Exit Sub
            End If
            newver = CDbl(m.Groups(1).Value)
            curver = CDbl( _
                My.Application.Info.Version.Major & "." & _
                My.Application.Info.Version.Minor & _
                My.Application.Info.Version.Build & _
                My.Application.Info.Version.Revision)
            If curver < newver Then
                pbUpdate.Visible = True
                Exit Sub
            End If
            pbUpdate.Visible = False
        Catch
        End Try
    End Sub

End Class
