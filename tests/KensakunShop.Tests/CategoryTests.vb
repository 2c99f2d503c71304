Public Class CategoryTests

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
                   f.KensaClass.YCtgyUpdate = #1/1/2000#
                   Click(f.menuCategoryList)
                   Assert.Equal({"レディースファッション", "メンズファッション", "スイーツ", "飲料"}, Names(f.dgYahooCtgy))
                   Assert.Equal(3, f.dgYahooCtgy.Item(4, 0).Value)
                   Assert.Equal(Date.Today, f.KensaClass.YCtgyUpdate)
                   Assert.Empty(Names(f.dgRakutenCtgy))
               End Sub)
    End Sub

    <Fact>
    Public Sub CancelledFetchLeavesTheStoredListAsItWas()
        Ui.Run(Sub()
                   Dim f As frmMain = Fresh()
                   Click(f.menuCategoryList)
                   Dim stored As String() = Names(f.dgYahooCtgy)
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
                   Assert.Equal({"新カテゴリ"}, Names(f.dgYahooCtgy))
               End Sub)
    End Sub

End Class
