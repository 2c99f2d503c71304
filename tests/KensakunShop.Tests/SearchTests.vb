''' <summary>
''' Runs searches from the category grids and checks what ends up in the list grids, in the category
''' counts and dates, and in the paging labels. The program reads shop data from text files in the
''' folder named by SCEXEC_SITE. Ui.Run points it at Site, and UseSite switches it to a new folder
''' with its own files. Search checks rows, queues one reply itself and clicks the view button.
''' Because replies go to boxes in queue order, a reply a test queues before calling Search answers
''' the first box the search opens. A test then waits until menuStop is disabled again, which marks
''' the end of the search.
''' </summary>
Public Class SearchTests

    ''' <summary>A shop line of the stand-in's site for category cat, in the layout of yahoo_shop.txt.</summary>
    Friend Shared Function YahooShop(ByVal cat As String, ByVal id As Integer) As String
        ' The first line of yahoo_shop.txt is the template: field 0 becomes the category, field 1
        ' the shop id and field 4 a name. For example, YahooShop("c1", 7) gives c1, z7 and c1(店7)
        ' in those fields, and the rest stays as in the file.
        Dim f() As String = File.ReadAllLines(Path.Combine(Site, "yahoo_shop.txt"))(0).Split(vbTab)
        f(0) = cat
        f(1) = "z" & id
        f(4) = cat & "(店" & id & ")"
        Return String.Join(vbTab, f)
    End Function

    ''' <summary>Sets the check box of the category in row as a click in the grid does.</summary>
    Friend Shared Sub Check(ByVal dg As DataGridView, ByVal row As Integer, ByVal value As Boolean)
        ' Column 1 holds the check box; the value is set directly and OnCellEndEdit is raised, so
        ' the grid's end-edit handler reacts as it does after a user's click.
        dg.Item(1, row).Value = value
        Raise(dg, "OnCellEndEdit", New DataGridViewCellEventArgs(1, row))
    End Sub

    ''' <summary>Checks the categories in rows, then starts the search.</summary>
    Friend Shared Sub Search(ByVal dg As DataGridView, ByVal ParamArray rows() As Integer)
        For Each row As Integer In rows
            Check(dg, row, True)
        Next
        ' This Yes is queued after any reply the test queued earlier, so it answers the second box
        ' the search opens.
        Answer(DialogResult.Yes)
        ' Each category grid has its own view button, so the click goes to the button on the
        ' grid's own tab.
        Click(If(dg Is Main().dgYahooCtgy, Main().btnYahooView, Main().btnRakutenView))
    End Sub

    <Fact>
    Public Sub YahooSearchStoresEachValueUnderItsHeader()
        Ui.Run(Sub()
                   Dim f As frmMain = Fresh()
                   Click(f.menuCategoryList)
                   ' Dequeued first, this OK answers the search question; the Yes from Search then
                   ' answers the trial notice, as the Seen check below confirms.
                   Answer(DialogResult.OK)
                   Search(f.dgYahooCtgy, 0)
                   WaitFor(Function() Not f.menuStop.Enabled)

                   Assert.Equal({"最新データをインターネットから検索しますか？", "試用版につき、１カテゴリあたり、最大100件のみ表示されます" & vbLf & "また、結果の一部が****となります"}, Seen)
                   Assert.Equal(3, f.dgYahooList.RowCount)
                   Dim row As DataGridViewCellCollection = f.dgYahooList.Rows(0).Cells
                   ' Parts of several values arrive as ***, as the trial notice says, and the
                   ' values are compared column by column in the grid's order.
                   Dim expected As String() = {"y0001", "レディースファッション", "ショップ花", "株式会社ショップ花", "山田 ***", "100-0001",
                       "東京都千代田区***1", "100-0001", "東京都千代田区***1", "03-0000-0001", "03-1111-0001", "***@shop1.example",
                       "http://shop1.example/", "販売部", "鈴木 ***", "10:00-18:00", "ショップ花の通販サイト", "なし", "2026/12/01"}
                   For i As Integer = 0 To expected.Length - 1
                       Assert.Equal(expected(i), row(i).Value)
                   Next
                   ' Column 11 holds the mail value and stays hidden, because Fresh made it
                   ' invisible.
                   Assert.Equal("メール", f.dgYahooList.Columns(11).Name)
                   Assert.False(f.dgYahooList.Columns(11).Visible)
                   Assert.Equal("1/1", f.lblYPage.Text)
                   Assert.StartsWith("3", f.lblYDataMax.Text)
                   ' The category grid counts the stored rows and shows the search date.
                   Assert.Equal(3, f.dgYahooCtgy.Item(3, 0).Value)
                   Assert.Equal(0, f.dgYahooCtgy.Item(3, 1).Value)
                   Assert.Equal(Date.Today, CDate(f.dgYahooCtgy.Item(5, 0).Value).Date)
                   Assert.Equal(DBNull.Value, f.dgYahooCtgy.Item(5, 1).Value)
                   Assert.True(f.btnYahooView.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub RakutenSearchKeysItsListOnTheSubcategory()
        Ui.Run(Sub()
                   Dim f As frmMain = Fresh()
                   ' Setting SelectedIndex alone does not run the handler here, so the event is
                   ' raised to switch ViewTable to Rakuten.
                   f.TabControl1.SelectedIndex = 1
                   Raise(f.TabControl1, "OnSelectedIndexChanged", EventArgs.Empty)
                   Assert.Equal("Rakuten", f.ViewTable)
                   Click(f.menuCategoryList)
                   Answer(DialogResult.OK)
                   Search(f.dgRakutenCtgy, 1)
                   WaitFor(Function() Not f.menuStop.Enabled)

                   Assert.Equal(2, f.dgRakutenList.RowCount)
                   ' Column 2 is the subcategory, so the list is keyed on it rather than on the
                   ' category in column 1.
                   Assert.Equal({"r0003", "食品", "スイーツ", "有限会社ケーキの森", "530-0003", "大阪府大阪市***3", "06-0000-0003",
                                 "06-1111-0003", "佐藤 ***", "高橋 ***", "***@rshop3.example", "2026/12/01"},
                                Enumerable.Range(0, 12).Select(Function(i) f.dgRakutenList.Item(i, 0).Value).ToArray())
                   Assert.Equal(2, f.dgRakutenCtgy.Item(3, 1).Value)
                   ' The rakuten search leaves the dgYahooList grid empty.
                   Assert.Equal(0, f.dgYahooList.RowCount)
               End Sub)
    End Sub

    <Fact>
    Public Sub ShortRakutenLineIsLoggedAndLeftOut()
        Ui.Run(Sub()
                   Dim f As frmMain = Fresh()
                   f.TabControl1.SelectedIndex = 1
                   Raise(f.TabControl1, "OnSelectedIndexChanged", EventArgs.Empty)
                   Click(f.menuCategoryList)
                   ' The site gets two lines: a short one with only a category and an id, and the
                   ' first real line of the スイーツ subcategory copied from Site.
                   UseSite("rakuten_shop", {"スイーツ" & vbTab & "r9", File.ReadAllLines(Path.Combine(Site, "rakuten_shop.txt")).First(Function(l) l.StartsWith("スイーツ"))})
                   Answer(DialogResult.OK)
                   Search(f.dgRakutenCtgy, 1)
                   WaitFor(Function() Not f.menuStop.Enabled)
                   Assert.Equal(1, f.dgRakutenList.RowCount)
                   ' The short line is logged with its id after a tab, and only the full line
                   ' becomes a row.
                   Assert.Contains(f.lbLogList.Items.Cast(Of String)(), Function(l) l.Contains("Rakuten ErrorData =1" & vbTab & "r9"))
               End Sub)
    End Sub

    <Fact>
    Public Sub SearchingAgainReplacesTheStoredShops()
        Ui.Run(Sub()
                   Dim f As frmMain = Fresh()
                   Click(f.menuCategoryList)
                   ' Both passes search rows 0 and 1; checking an already checked row again does
                   ' not change it.
                   For i As Integer = 1 To 2
                       Answer(DialogResult.OK)
                       Search(f.dgYahooCtgy, 0, 1)
                       WaitFor(Function() Not f.menuStop.Enabled)
                   Next
                   ' Five rows, as after a single pass, show that the second search replaced the
                   ' stored shops instead of adding to them.
                   Assert.Equal(5, f.dgYahooList.RowCount)
               End Sub)
    End Sub

    <Fact>
    Public Sub SearchNeedsACheckedCategory()
        Ui.Run(Sub()
                   Dim f As frmMain = Fresh()
                   Click(f.menuCategoryList)
                   Answer(DialogResult.OK)
                   Click(f.btnYahooView)
                   ' With no category checked, the view button opens only this notice, and no
                   ' search starts.
                   Assert.Equal({"カテゴリが選択されてません。"}, Seen)
                   Assert.False(f.menuStop.Enabled)
                   Assert.Equal("ネット検索 - 停止中", f.tsStatusLabel1.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub UnreachableSiteEndsTheSearchWithItsCode()
        Ui.Run(Sub()
                   Dim f As frmMain = Fresh()
                   Click(f.menuCategoryList)
                   ' UseSite with no arguments gives an empty folder, so no site file can be read
                   ' and the search ends with error code -1010.
                   UseSite()
                   Answer(DialogResult.OK)
                   Search(f.dgYahooCtgy, 0)
                   WaitFor(Function() Not f.menuStop.Enabled)
                   Assert.Equal("サーバから情報を取得できません　エラー コード=-1010", Seen.Last())
                   Assert.Equal(0, f.dgYahooList.RowCount)
                   ' gbYahoo is enabled again after the failed search.
                   Assert.True(f.gbYahoo.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub StopEndsARunningSearch()
        Ui.Run(Sub()
                   Dim f As frmMain = Fresh()
                   ' One category with 100 shops makes the search long enough to be stopped
                   ' partway.
                   UseSite("yahoo_shop_category_list", {"g" & vbTab & "c1" & vbTab & "100"},
                           "yahoo_shop", Enumerable.Range(1, 100).Select(Function(i) YahooShop("c1", i)))
                   Click(f.menuCategoryList)
                   Answer(DialogResult.OK)
                   Search(f.dgYahooCtgy, 0)
                   ' rec_cnt counts the records read so far; waiting for 5 makes sure the search
                   ' is running when stop is clicked.
                   WaitFor(Function() Field("rec_cnt") >= 5)
                   Click(f.tsStop)
                   Assert.False(f.menuStop.Enabled)
                   Assert.True(f.btnYahooView.Enabled)
                   Assert.False(f.dgYahooCtgy.ReadOnly)
                   ' At least the 5 rows read before the stop are kept, and fewer than 100 shows
                   ' the search did not finish.
                   Assert.InRange(f.dgYahooList.RowCount, 5, 99)
               End Sub)
    End Sub

    <Fact>
    Public Sub ViewBeforeAnySearchShowsNoRows()
        Ui.Run(Sub()
                   Dim f As frmMain = Fresh()
                   Click(f.menuCategoryList)
                   Check(f.dgYahooCtgy, 0, True)
                   ' No to the search question shows the stored rows without searching, and none
                   ' are stored yet.
                   Answer(DialogResult.No)
                   Click(f.btnYahooView)
                   Assert.Equal(0, f.dgYahooList.RowCount)
                   Assert.Equal("0件", f.lblYDataMax.Text)
                   Assert.False(f.btnYNext.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub StoredRowsAreShownAHundredAPage()
        Ui.Run(Sub()
                   Dim f As frmMain = Fresh()
                   ' c1 lists 150 shops and c2 lists 50, which is enough for two pages once both
                   ' categories are shown.
                   UseSite("yahoo_shop_category_list", {"g" & vbTab & "c1" & vbTab & "150", "g" & vbTab & "c2" & vbTab & "50"},
                           "yahoo_shop", Enumerable.Range(1, 150).Select(Function(i) YahooShop("c1", i)).Concat(
                                         Enumerable.Range(151, 50).Select(Function(i) YahooShop("c2", i))))
                   Click(f.menuCategoryList)
                   Answer(DialogResult.OK)
                   Search(f.dgYahooCtgy, 0, 1)
                   WaitFor(Function() Not f.menuStop.Enabled)
                   ' At most 100 records a category come from the trial service.
                   Assert.Equal(100, f.dgYahooCtgy.Item(3, 0).Value)

                   ' With only c2 checked and No answered, the 50 stored c2 rows fit on one page.
                   Check(f.dgYahooCtgy, 0, False)
                   Answer(DialogResult.No)
                   Click(f.btnYahooView)
                   Assert.Equal(50, f.dgYahooList.RowCount)
                   Assert.False(f.btnYNext.Enabled)

                   Check(f.dgYahooCtgy, 0, True)
                   Answer(DialogResult.No)
                   Click(f.btnYahooView)
                   ' The 100 stored c1 rows plus 50 c2 rows make 150, shown as a first page of 100
                   ' and a second page of 50.
                   Assert.Equal(100, f.dgYahooList.RowCount)
                   Assert.Equal("1/2", f.lblYPage.Text)
                   Assert.False(f.btnYBefore.Enabled)
                   Click(f.btnYNext)
                   Assert.Equal(50, f.dgYahooList.RowCount)
                   Assert.Equal("2/2", f.lblYPage.Text)
                   Assert.False(f.btnYLast.Enabled)
                   Click(f.btnYTop)
                   ' Going back to the top page shows the first c1 shop, z1, in column 0.
                   Assert.Equal("z1", f.dgYahooList.Item(0, 0).Value)
               End Sub)
    End Sub

End Class
