''' <summary>
''' Tests the category lists through the main form on the UI thread: fetching from the menu,
''' cancelling a fetch, storing and counting check marks, and keeping numbers, checks and dates
''' across a refetch. Each test starts from a fresh form, serves site data with UseSite, and
''' registers replies with Answer before clicking the control that opens the dialogs.
''' </summary>
Public Class CategoryTests

    ''' <summary>
    ''' Collects column 2, the category name, of each row in grid order.
    ''' </summary>
    Private Shared Function Names(ByVal dg As DataGridView) As String()
        Dim list As New List(Of String)
        For Each row As DataGridViewRow In dg.Rows
            list.Add(row.Cells(2).Value)
        Next
        Return list.ToArray()
    End Function

    <Fact>
    Public Sub MenuFetchesTheListOfTheTabInView()
        Ui.Run(Sub()
                   Dim f As frmMain = Fresh()
                   ' Backdating the stamp shows that a menu fetch sets it to today.
                   f.KensaClass.YCtgyUpdate = #1/1/2000#
                   Click(f.menuCategoryList)
                   Assert.Equal({"レディースファッション", "メンズファッション", "スイーツ", "飲料"}, Names(f.dgYahooCtgy))
                   ' Column 4 holds the site's third field; the first row's is 3.
                   Assert.Equal(3, f.dgYahooCtgy.Item(4, 0).Value)
                   Assert.Equal(Date.Today, f.KensaClass.YCtgyUpdate)
                   ' Only the tab in view is fetched, so the other grid stays empty.
                   Assert.Empty(Names(f.dgRakutenCtgy))
               End Sub)
    End Sub

    <Fact>
    Public Sub CancelledFetchLeavesTheStoredListAsItWas()
        Ui.Run(Sub()
                   Dim f As frmMain = Fresh()
                   Click(f.menuCategoryList)
                   Dim stored As String() = Names(f.dgYahooCtgy)
                   ' A 3000-row list is served, Cancel is clicked in the progress dialog and Yes
                   ' is given to the following box; the stored names must survive, both on screen
                   ' and when redisplayed.
                   UseSite("yahoo_shop_category_list", Enumerable.Range(1, 3000).Select(Function(i) "g" & vbTab & "c" & i & vbTab & "1"))
                   Answer(Sub(box) Click(CType(box, frmCategry).btnCancel))
                   Answer(DialogResult.Yes)
                   Click(f.menuCategoryList)
                   Assert.Equal(stored, Names(f.dgYahooCtgy))
                   Calls("CategoryView", "Yahoo")
                   Assert.Equal(stored, Names(f.dgYahooCtgy))
                   Assert.True(f.menuCategoryList.Enabled)

                   ' The dialog serves the next fetch as well.
                   UseSite("yahoo_shop_category_list", {"g" & vbTab & "新カテゴリ" & vbTab & "5"})
                   Click(f.menuCategoryList)
                   ' The new list fully replaces the stored one.
                   Assert.Equal({"新カテゴリ"}, Names(f.dgYahooCtgy))
               End Sub)
    End Sub

    <Fact>
    Public Sub ChecksAreStoredAndCounted()
        Ui.Run(Sub()
                   Dim f As frmMain = Fresh()
                   Click(f.menuCategoryList)
                   Click(f.btnYahooON)
                   Calls("CategoryView", "Yahoo")
                   Assert.All(f.dgYahooCtgy.Rows.Cast(Of DataGridViewRow)(), Sub(r) Assert.True(r.Cells(1).Value))

                   ' A click on a check box is counted before the grid commits it.
                   f.dgYahooCtgy.CurrentCell = f.dgYahooCtgy.Item(1, 2)
                   f.dgYahooCtgy.BeginEdit(False)
                   CType(f.dgYahooCtgy.CurrentCell, IDataGridViewEditingCell).EditingCellFormattedValue = False
                   ' The count label reads the edited value before EndEdit commits it: four rows
                   ' with one unchecked give "3 ".
                   Raise(f.dgYahooCtgy, "OnCellContentClick", New DataGridViewCellEventArgs(1, 2))
                   Assert.StartsWith("3 ", f.lblYCtgyCnt.Text)
                   f.dgYahooCtgy.EndEdit()
                   ' Redisplaying from storage shows only row 2 changed.
                   Calls("CategoryView", "Yahoo")
                   Assert.False(f.dgYahooCtgy.Item(1, 2).Value)
                   Assert.True(f.dgYahooCtgy.Item(1, 3).Value)

                   Click(f.btnYahooOff)
                   Calls("CategoryView", "Yahoo")
                   Assert.All(f.dgYahooCtgy.Rows.Cast(Of DataGridViewRow)(), Sub(r) Assert.False(r.Cells(1).Value))
               End Sub)
    End Sub

    <Fact>
    Public Sub RefetchedListKeepsNumbersChecksAndDates()
        Ui.Run(Sub()
                   Dim f As frmMain = Fresh()
                   Click(f.menuCategoryList)
                   SearchTests.Check(f.dgYahooCtgy, 2, True)
                   Calls("CtgyLastDate", "Yahoo")
                   UseSite("yahoo_shop_category_list", {"食品" & vbTab & "スイーツ" & vbTab & "9", "g" & vbTab & "新カテゴリ" & vbTab & "1",
                                                        "ファッション" & vbTab & "レディースファッション" & vbTab & "3"})
                   Click(f.menuCategoryList)
                   Dim dg As DataGridView = f.dgYahooCtgy
                   ' Kept categories keep their numbers, 1 and 3, while the new one gets 5, after
                   ' the first four. Rows follow number order, not file order. Counts come from
                   ' the new file, categories missing from it vanish, and only the checked row
                   ' keeps a date.
                   Assert.Equal({"レディースファッション", "スイーツ", "新カテゴリ"}, Names(dg))
                   Assert.Equal({1, 3, 5}, dg.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CInt(r.Cells(0).Value)))
                   Assert.Equal({False, True, False}, dg.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CBool(r.Cells(1).Value)))
                   Assert.Equal({3, 9, 1}, dg.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CInt(r.Cells(4).Value)))
                   Assert.IsType(Of Date)(dg.Item(5, 1).Value)
                   Assert.Equal(DBNull.Value, dg.Item(5, 2).Value)
               End Sub)
    End Sub

End Class
