''' <summary>
''' The program ends itself through Application.Exit, which closes every form of its application
''' domain; these runs get a domain of their own.
''' </summary>
Public Class StartTests

    ''' <summary>
    ''' The trial notice is compared in full against Seen; the 30-minute limit it states matches the
    ''' timer interval checked in NextStart.
    ''' </summary>
    Private Const Trial As String = "試用版につき、以下の制限があります。" & vbCr & vbCr & "・１カテゴリーにつき受信できるデータは100件までです。" & vbCr &
        "・データの一部を***で消去しています。" & vbCr & "・３０分で自動終了します。" & vbCr & "プロキシサーバをご使用の場合は、メニューの設定でプロキシの設定を行ってください"

    ''' <summary>
    ''' The scenario's name and folder travel into the new domain as domain data. A failure comes
    ''' back only as text, which is thrown here as a test failure.
    ''' </summary>
    Private Shared Sub InDomain(ByVal scenario As String, ByVal dir As String)
        Ui.Run(Sub()
                   Dim domain As AppDomain = AppDomain.CreateDomain("program", Nothing, AppDomain.CurrentDomain.SetupInformation)
                   Dim cwd As String = Directory.GetCurrentDirectory()
                   Try
                       domain.SetData("dir", dir)
                       domain.SetData("scenario", scenario)
                       domain.DoCallBack(AddressOf RunScenario)
                       If domain.GetData("failure") IsNot Nothing Then Throw New Sdk.XunitException(domain.GetData("failure"))
                   Finally
                       ' The current folder is shared by the whole process, and StartProgram
                       ' changes it, so it is restored before the domain is unloaded.
                       Directory.SetCurrentDirectory(cwd)
                       AppDomain.Unload(domain)
                   End Try
               End Sub)
    End Sub

    ''' <summary>Runs the scenario named in the domain's data; a failure goes back as text.</summary>
    Private Shared Sub RunScenario()
        Try
            ' The scenario is looked up by name among the private shared methods; Invoke wraps any
            ' exception it raises in a TargetInvocationException.
            GetType(StartTests).GetMethod(AppDomain.CurrentDomain.GetData("scenario"), Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).Invoke(Nothing, Nothing)
        Catch ex As Reflection.TargetInvocationException
            AppDomain.CurrentDomain.SetData("failure", ex.InnerException.ToString())
        End Try
    End Sub

    Private Shared Function Dir() As String
        Return CStr(AppDomain.CurrentDomain.GetData("dir"))
    End Function

    ''' <summary>Starts the program from its entry point, working in the folder Dir.</summary>
    Private Shared Sub StartProgram()
        ' The program looks for its files in the current folder, so each scenario points it at its
        ' own folder.
        Directory.SetCurrentDirectory(Dir())
        ' The entry point runs the whole program and returns only after its message loop ends.
        GetType(frmMain).Assembly.EntryPoint.Invoke(Nothing, {New String() {}})
    End Sub

    <Fact>
    Public Sub FirstStartSetsUpAndNextStartReadsTheSettings()
        Dim work As String = NewDir()
        Directory.CreateDirectory(work)
        ' Both runs share work, so the second start reads the settings and database that the first
        ' one wrote.
        File.Copy("initshoplist.mdb", Path.Combine(work, "initshoplist.mdb"))
        InDomain("FirstStart", work)
        InDomain("NextStart", work)
    End Sub

    Private Shared Sub FirstStart()
        Ui.Run(Sub()
                   ' Four replies in box order: the first-start notice, the filled settings
                   ' dialog, its save question, and then the trial notice.
                   Answer(DialogResult.OK)
                   Answer(Sub(box)
                              Dim s As frmSetting = box
                              ' The backslash paths reappear in the program's settings, and
                              ' NextStart compares SaveDir against this same form.
                              s.lblSaveDir.Text = Dir() & "\save"
                              s.lblTempDir.Text = Dir() & "\temp"
                              ' The update and licence checks go to a closed port of this machine.
                              s.chkPServer.Checked = True
                              s.txtPHost.Text = "127.0.0.1"
                              s.txtPortNo.Text = "9"
                              s.cmdOk.PerformClick()
                          End Sub)
                   Answer(DialogResult.OK)
                   Answer(DialogResult.OK)
                   StartProgram()
                   Assert.Equal({"初期設定を行います(初めて動かしたときのみ表示)", "自動検索くん for ネット通販店舗検索 -設定-", "設定内容を保存しますか？", Trial}, Seen)
                   Assert.True(File.Exists(Dir() & "/save/ShopList.mdb"))
                   Assert.True(Directory.Exists(Dir() & "/temp/log"))
                   Assert.Contains("<ProxyHost>127.0.0.1</ProxyHost>", File.ReadAllText(Dir() & "/KensakunVB.xml"))
               End Sub)
    End Sub

    Private Shared Sub NextStart()
        Ui.Run(Sub()
                   ' The form is captured while the trial notice is open, because the program has
                   ' ended by the time StartProgram returns.
                   Dim f As frmMain = Nothing
                   Answer(Sub(box)
                              f = Main()
                              box.DialogResult = DialogResult.OK
                              box.Close()
                          End Sub)
                   StartProgram()
                   ' Only the trial notice appears, so the saved settings were read without the
                   ' first-start steps.
                   Assert.Equal({Trial}, Seen)
                   Assert.Equal(Dir() & "\save", f.KensaClass.SaveDir)
                   Assert.EndsWith("(試用版)", f.Text)
                   ' 1800000 ms is 30 minutes, the limit the trial notice states.
                   Assert.Equal(1800000, f.Timer1.Interval)
                   ' Closed after the failed licence check, before the database was opened.
                   Assert.True(f.IsDisposed)
                   Assert.Null(Field("CN"))
               End Sub)
    End Sub

    <Fact>
    Public Sub TrialTimeStopsTheSearchAndEndsTheProgram()
        InDomain("TrialTimeUp", "")
    End Sub

    Private Shared Sub TrialTimeUp()
        Ui.Run(Sub()
                   ' Fresh ignores the empty folder given to InDomain, because it makes new save
                   ' and work folders itself.
                   Dim f As frmMain = Fresh()
                   UseSite("yahoo_shop_category_list", {"g" & vbTab & "c1" & vbTab & "100"},
                           "yahoo_shop", Enumerable.Range(1, 100).Select(Function(i) SearchTests.YahooShop("c1", i)))
                   Click(f.menuCategoryList)
                   ' The three replies go, in order, to the search question, the trial notice and
                   ' the time-up box.
                   Answer(DialogResult.OK)
                   Answer(DialogResult.OK)
                   SearchTests.Search(f.dgYahooCtgy, 0)
                   WaitFor(Function() Field("rec_cnt") >= 5)
                   ' Application.Exit closes every open form; this one stands for them.
                   Dim other As New Form
                   other.Show()
                   ' Raising OnTick starts the time-up at once instead of waiting 30 minutes.
                   Raise(f.Timer1, "OnTick", EventArgs.Empty)
                   Assert.Equal("試用時間が経過しました。終了します", Seen.Last())
                   Assert.False(f.Timer1.Enabled)
                   Assert.True(other.IsDisposed)
                   ' rec_cnt stays below 100, so the running search was stopped before all the
                   ' shops were read.
                   Assert.InRange(CInt(Field("rec_cnt")), 5, 99)
               End Sub)
    End Sub

End Class
