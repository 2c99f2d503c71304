Imports Mono.Data.Sqlite

Public Class ExportTests

    ''' <summary>
    ''' Walks nested controls depth-first, each parent before its children, so controls inside
    ''' panels are found.
    ''' </summary>
    Private Shared Function Descendants(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(Descendants(x)))
    End Function

    ''' <summary>Types the file name into the save dialog and clicks Save.</summary>
    Private Shared Sub SaveAs(ByVal box As Form, ByVal file As String)
        ' Relies on the dialog offering a ".csv" name in a combo box and a button captioned Save.
        Descendants(box).OfType(Of ComboBox)().First(Function(c) c.Text.EndsWith(".csv")).Text = file
        Descendants(box).OfType(Of Button)().First(Function(b) b.Text = "Save").PerformClick()
    End Sub

    ''' <summary>The three shops of the stand-in's レディースファッション, stored by a search and shown.</summary>
    Friend Shared Function Searched() As frmMain
        ' Fetches the list, answers OK, searches category 0 and waits until the stop menu is
        ' disabled again, which marks the end of the search. Seen is cleared so a test sees only
        ' its own messages.
        Dim f As frmMain = Fresh()
        Click(f.menuCategoryList)
        Answer(DialogResult.OK)
        SearchTests.Search(f.dgYahooCtgy, 0)
        WaitFor(Function() Not f.menuStop.Enabled)
        Seen.Clear()
        Return f
    End Function

    ''' <summary>Adds copies of the first stored shop under new IDs, straight into the database file.</summary>
    Private Shared Sub AddShops(ByVal f As frmMain, ByVal count As Integer)
        ' Writes straight into the SQLite file named ShopList.mdb under SaveDir. A recursive count
        ' from 1 to count inserts copies of the first row with IDs x1, x2 and so on, taking the
        ' other 19 columns by the names of grid columns 1 to 19.
        Using cn As New SqliteConnection("Data Source=" & f.KensaClass.SaveDir.Replace("\", "/") & "/ShopList.mdb")
            cn.Open()
            Dim columns As String = String.Join(", ", Enumerable.Range(1, 19).Select(Function(i) "[" & f.dgYahooList.Columns(i).Name & "]"))
            Using cmd As New SqliteCommand("With Recursive n(i) As (Select 1 Union All Select i + 1 From n Where i < " & count & ") " &
                                           "Insert Into TYahooList Select 'x' || i, " & columns & " From n, (Select * From TYahooList Limit 1)", cn)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub SaveWritesTheCheckedCategoriesAsCsv()
        Ui.Run(Sub()
                   Dim f As frmMain = Searched()
                   Dim csv As String = NewDir() & ".csv"
                   Answer(Sub(box) SaveAs(box, csv))
                   Click(f.menuSave)
                   Dim lines As String() = File.ReadAllLines(csv)
                   ' One header line plus the three shops.
                   Assert.Equal(4, lines.Length)
                   Assert.StartsWith("行番号,ショップID,カテゴリ,店舗名,会社名,代表者,本店〒,本店住所,業務地〒,業務地住所,電話,ファックス,URL,", lines(0))
                   Assert.StartsWith("1,y0001,レディースファッション,ショップ花,", lines(1))
                   Assert.Contains(",03-1111-0001,http://shop1.example/,", lines(1))
                   Assert.DoesNotContain("@", String.Join("", lines))
               End Sub)
    End Sub

    <Fact>
    Public Sub NothingCheckedMeansNothingToSave()
        Ui.Run(Sub()
                   Dim f As frmMain = Searched()
                   Click(f.btnYahooOff)
                   ' Each export answers one message box, and with every category unchecked both
                   ' must report that there is no data.
                   Answer(DialogResult.OK)
                   Click(f.menuSave)
                   Answer(DialogResult.OK)
                   Click(f.tsExcel)
                   Assert.Equal({"出力するデータがありません。", "出力するデータがありません。"}, Seen)
               End Sub)
    End Sub

    <Fact>
    Public Sub ExcelExportWritesTheWorkFile()
        Ui.Run(Sub()
                   Dim f As frmMain = Searched()
                   ' The spreadsheet cannot be started here, and the program says so.
                   Answer(DialogResult.OK)
                   Click(f.menuExcel)
                   ' temp.csv is written to TempDir before the spreadsheet launch fails; its last
                   ' line is shop 3.
                   Dim lines As String() = File.ReadAllLines(f.KensaClass.TempDir.Replace("\", "/") & "/temp.csv")
                   Assert.Equal(4, lines.Length)
                   Assert.StartsWith("行番号,ショップID,カテゴリ,", lines(0))
                   Assert.StartsWith("3,y0003,レディースファッション,モード館,", lines(3))
               End Sub)
    End Sub

    <Fact>
    Public Sub LargeListsAreSplitAtFiftyThousandRows()
        Ui.Run(Sub()
                   Dim f As frmMain = Searched()
                   ' 3 searched shops plus 49,998 copies make 50,001 rows, one over the split. The
                   ' -1 file holds a header and 50,000 rows (50,001 lines), and the -2 file holds
                   ' a header and row 50001.
                   AddShops(f, 49998)
                   Dim csv As String = NewDir() & ".csv"
                   Answer(Sub(box) SaveAs(box, csv))
                   Click(f.menuSave)
                   Assert.Equal(50001, File.ReadAllLines(csv.Replace(".csv", "-1.csv")).Length)
                   Assert.Equal({"行番号", "50001"}, File.ReadAllLines(csv.Replace(".csv", "-2.csv")).Select(Function(l) l.Split(","c)(0)))

                   ' The Excel export asks for the range: the second one is rows 50001 on.
                   Answer(Sub(box)
                              Dim range As frmExcel = box
                              ' One range entry per 50,000 rows; choosing index 1 exports only row
                              ' 50001.
                              Assert.Equal({"1 ～ 50000 件目", "50001 ～ 50001 件目"}, range.lbDataNo.Items.Cast(Of String)())
                              range.lbDataNo.SelectedIndex = 1
                              range.btnOk.PerformClick()
                          End Sub)
                   Answer(DialogResult.OK)
                   Click(f.menuExcel)
                   Assert.Equal({"行番号", "50001"}, File.ReadAllLines(f.KensaClass.TempDir.Replace("\", "/") & "/temp.csv").Select(Function(l) l.Split(","c)(0)))
               End Sub)
    End Sub

    <Fact>
    Public Sub CopyPutsTheSelectedCellsOnTheClipboard()
        Ui.Run(Sub()
                   Dim f As frmMain = Searched()
                   ' Only column 3 of the second row is selected, so the clipboard holds just that
                   ' cell's text, trimmed of surrounding whitespace.
                   f.dgYahooList.Item(3, 1).Selected = True
                   Click(f.tsMenuCopy)
                   Assert.Equal("株式会社リボン堂", Clipboard.GetText().Trim())
               End Sub)
    End Sub

End Class
