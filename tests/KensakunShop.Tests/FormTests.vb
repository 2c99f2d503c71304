''' <summary>
''' Drives the shared frmMain through its menus, buttons and closing on the Ui worker thread. Most
''' tests start from Fresh. They queue replies with Answer in the order the program's modal boxes
''' will open, then trigger handlers with Click or Raise and reach non-public members through Calls,
''' Field and SetField. Seen holds the text of every answered box, so comparing it shows which boxes
''' opened and in what order. Results are read back from the form, from KensaClass, from
''' KensakunVB.xml in the current folder and from files on disk.
''' </summary>
Public Class FormTests

    <Fact>
    Public Sub SettingsDialogMovesTheSaveFolder()
        Ui.Run(Sub()
                   Dim f As frmMain = Fresh()
                   Dim moved As String = NewDir()
                   ' Replies are taken in the order the boxes open: this one fills the settings
                   ' dialog and clicks OK, and the OK queued next answers the save question that
                   ' the click opens.
                   Answer(Sub(box)
                              Dim s As frmSetting = box
                              s.lblSaveDir.Text = moved
                              s.chkPServer.Checked = True
                              s.cmdOk.PerformClick()
                          End Sub)
                   Answer(DialogResult.OK)
                   Click(f.menuSetting)
                   ' The dialog's title is recorded before the save question because the question
                   ' opens while the dialog is still shown.
                   Assert.Equal({"自動検索くん for ネット通販店舗検索 -設定-", "設定内容を保存しますか？"}, Seen)
                   Assert.Equal(moved, f.KensaClass.SaveDir)
                   Assert.True(f.KensaClass.UseProxy)
                   Assert.Contains("<SaveDir>" & moved & "</SaveDir>", File.ReadAllText("KensakunVB.xml"))
                   ' Four category rows and a ShopList.mdb under moved show that the database is
                   ' now read from the new save folder.
                   Click(f.menuCategoryList)
                   Assert.Equal(4, f.dgYahooCtgy.RowCount)
                   Assert.True(File.Exists(Path.Combine(moved, "ShopList.mdb")))
               End Sub)
    End Sub

    <Fact>
    Public Sub UnopenableDatabaseOffersToReconfigure()
        Ui.Run(Sub()
                   Dim f As frmMain = Fresh()
                   ' NewDir only builds a name, so this folder does not exist and no database can
                   ' be opened from it.
                   f.KensaClass.SaveDir = NewDir()
                   Answer(DialogResult.Yes)
                   ' With Yes to the reconfigure question, OpenMDBFile returns False and leaves
                   ' ApplExit unset.
                   Assert.False(Calls("OpenMDBFile"))
                   Assert.False(f.ApplExit)
                   ' With No, OpenMDBFile returns True and sets ApplExit instead.
                   Answer(DialogResult.No)
                   Assert.True(Calls("OpenMDBFile"))
                   Assert.True(f.ApplExit)
                   ' Every test on the worker thread uses the same main form, so the flag is
                   ' cleared before later tests see it.
                   f.ApplExit = False
                   Assert.All(Seen, Sub(text) Assert.Equal("データベースに接続できません。" & vbCr & "アプリケーションの再設定を行いますか？", text))
               End Sub)
    End Sub

    <Fact>
    Public Sub ClosingClosesTheDatabaseAndWritesSettingsAndLog()
        Ui.Run(Sub()
                   Dim f As frmMain = ExportTests.Searched()
                   ' Raising OnFormClosing runs the closing handlers without closing or disposing
                   ' the shared form.
                   Raise(f, "OnFormClosing", New FormClosingEventArgs(CloseReason.UserClosing, False))
                   ' CategoryView now fails because closing closed the database connection.
                   Assert.ThrowsAny(Of Exception)(Sub() Calls("CategoryView", "Yahoo"))
                   ' The log name has unpadded month and day, so month 3 and day 7 give
                   ' kensakun3-7.txt in the log folder under TempDir.
                   Dim log As String() = File.ReadAllLines(f.KensaClass.TempDir.Replace("\", "/") & "/log/kensakun" & Now.Month & "-" & Now.Day & ".txt")
                   Assert.StartsWith("*** Kensakun2 Start ***", log.First())
                   Assert.StartsWith("*** Kensakun2 End ***", log.Last())
                   Assert.Equal(log.Last(), f.lbLogList.Items(f.lbLogList.Items.Count - 1))
                   Assert.Contains("<SaveDir>" & f.KensaClass.SaveDir & "</SaveDir>", File.ReadAllText("KensakunVB.xml"))

                   ' Opened again, the stored list table is found and counted.
                   SetField("YahooTbl", False)
                   Assert.True(Calls("OpenMDBFile"))
                   Assert.True(Field("YahooTbl"))
                   Calls("CategoryView", "Yahoo")
                   Assert.Equal(3, f.dgYahooCtgy.Item(3, 0).Value)
               End Sub)
    End Sub

    <Fact>
    Public Sub ColumnWidthsAreKeptAcrossRuns()
        Ui.Run(Sub()
                   Dim f As frmMain = Fresh()
                   Dim settings As KensakunShop.My.MySettings = KensakunShop.My.MySettings.Default
                   Try
                       f.dgYahooList.Columns(2).Width = 123
                       f.dgRakutenList.Columns(3).Width = 77
                       f.dgRakutenList.Columns(12).Width = 99
                       ' Saving stores the grid widths in YahooFSize and RakutenFSize, which
                       ' FieldSizeGet applies to the grids again.
                       settings.Save()
                       ' After this change, getting 123 back shows that Reload and FieldSizeGet
                       ' restored the stored width.
                       f.dgYahooList.Columns(2).Width = 40
                       settings.Reload()
                       Calls("FieldSizeGet")
                       Assert.Equal(123, f.dgYahooList.Columns(2).Width)
                       Assert.Equal(77, f.dgRakutenList.Columns(3).Width)
                       ' RakutenFSize keeps 11 widths, although Fresh gives dgRakutenList 13
                       ' columns.
                       Assert.Equal(11, settings.RakutenFSize.Split(","c).Length)
                   Finally
                       ' Saved settings outlive the test, so they are emptied and saved again even
                       ' when an assertion fails.
                       settings.YahooFSize = ""
                       settings.RakutenFSize = ""
                       settings.Save()
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub OpenFolderShowsTheLogFolder()
        Ui.Run(Sub()
                   Dim f As frmMain = Fresh()
                   Dim bin As String = NewDir()
                   Directory.CreateDirectory(bin)
                   ' This shell script named explorer.exe writes its arguments to the file opened,
                   ' so the command the button starts can be read back.
                   File.WriteAllText(bin & "/explorer.exe", "#!/bin/sh" & vbLf & "printf '%s' ""$*"" > """ & bin & "/opened""" & vbLf)
                   Process.Start("chmod", "+x " & bin & "/explorer.exe").WaitForExit()
                   Dim path As String = Environment.GetEnvironmentVariable("PATH")
                   ' bin goes first in PATH, with the Unix separator, so this script is the
                   ' explorer.exe that gets found.
                   Environment.SetEnvironmentVariable("PATH", bin & ":" & path)
                   Try
                       Click(f.btnOpen)
                       WaitFor(Function() File.Exists(bin & "/opened"))
                   Finally
                       ' PATH belongs to the whole process, so it is restored even if the wait
                       ' times out.
                       Environment.SetEnvironmentVariable("PATH", path)
                   End Try
                   ' The file can exist before printf has written to it, so the test waits again
                   ' for its content.
                   WaitFor(Function() File.ReadAllText(bin & "/opened") <> "")
                   ' Mono hands the arguments on through a shell-style split, which drops the backslashes.
                   Dim opened As String = File.ReadAllText(bin & "/opened")
                   Assert.StartsWith("/n," & f.KensaClass.TempDir.Replace("\temp", ""), opened)
                   Assert.EndsWith("log", opened)
               End Sub)
    End Sub

    <Fact>
    Public Sub VersionDialogShowsNameAndVersion()
        Ui.Run(Sub()
                   Dim shown As String = ""
                   Answer(Sub(box)
                              Dim v As frmVersion = box
                              ' The labels are read while the dialog is still open, and then it is
                              ' closed with its own button.
                              shown = v.lblName.Text & " " & v.lblVersion.Text
                              v.btnClose.PerformClick()
                          End Sub)
                   Click(Main().menuVerNum)
                   Assert.Equal({"自動検索くん for ネット通販店舗検索 -バージョン情報-"}, Seen)
                   Assert.Equal(Kensakun.ApplName & " Version " & GetType(frmMain).Assembly.GetName().Version.ToString(), shown)
               End Sub)
    End Sub

End Class
