Imports System.IO

''' <summary>
''' Drug計算, Index計算, the index previews and PrintForm, on the database stand-in.
''' </summary>
Public Class DatabaseTests

    <Fact>
    Sub IndexCalculationStartsEachIndexOnANewPage()
        Using f = OpenMain(NewFolder(), Drugs(30))
            f.Button5.PerformClick()
            f.Button13.PerformClick()
            Dim items = Query("SELECT * FROM IndexPrintTable")
            Assert.Equal(3, items.Compute("MAX(P)", ""))
            Assert.Single(items.Select("P = 1 AND S = '分類' AND Y = " & Int(indy(1) / 25.4 * 100)))
            Assert.Single(items.Select("P = 2 AND S = '薬剤索引'"))
            Assert.Single(items.Select("P = 3 AND S = '後発→先発索引'"))
            For p As Integer = 1 To 3
                Assert.Single(items.Select(String.Format("P = {0} AND S = '索引- {0} -'", p)))
            Next
            ' One line per run of equal 分類２, one per record, one per record with a brand name.
            Assert.Equal(10, items.Select("P = 1 AND S LIKE '%～'").Length)
            Assert.Equal(30, items.Select("P = 2 AND S LIKE '薬剤%' AND S NOT IN ('薬剤名', '薬剤索引')").Length)
            Assert.Equal(15, items.Select("P = 3 AND S LIKE '先発%' AND S <> '先発薬'").Length)
        End Using
    End Sub

    <Fact>
    Sub IndexPagesBreakAboveTheBottomMarginAndRestartTheUnderline()
        Using f = OpenMain(NewFolder(), Drugs(30))
            f.Button5.PerformClick()
            page_bm = 45
            f.Button13.PerformClick()
            Dim items = Query("SELECT * FROM IndexPrintTable")
            Dim x As Integer = Int(indx(6) / 25.4 * 100)
            Dim pages = Query("SELECT DISTINCT P FROM IndexPrintTable WHERE S = '薬剤索引' ORDER BY P")
            Assert.True(pages.Rows.Count >= 4)
            Dim names = 0
            For Each pr As DataRow In pages.Rows
                Assert.Single(items.Select("S = '索引- " & pr("P") & " -'"))
                Dim lines = items.Select("P = " & pr("P") & " AND X = " & x & " AND S LIKE '薬剤%' AND S <> '薬剤名'", "Y")
                For i As Integer = 0 To lines.Length - 1
                    Assert.Equal(i Mod 2 = 1, lines(i)("FU"))
                    Assert.True(lines(i)("Y") + lines(i)("H") <= page_bm / 25.4 * 100)
                Next
                names += lines.Length
            Next
            Assert.Equal(30, names)
            Assert.Equal(CInt(pages.Rows(pages.Rows.Count - 1)("P")) + 1, items.Select("S = '後発→先発索引'")(0)("P"))
        End Using
    End Sub

    <Theory>
    <InlineData("Button10")>
    <InlineData("Button11")>
    <InlineData("Button12")>
    Sub IndexPreviewDrawsTheIndexFromIndexTable(ByVal button As String)
        Using f = OpenMain(NewFolder(), Drugs(30))
            f.Button5.PerformClick()
            Dim pages = AnswerPreview()
            CType(f.Panel1.Controls(button), Button).PerformClick()
            Assert.Single(pages)
            Assert.True(Ink(pages(0), 0.04, 0.5) > 1000)
            Execute("DELETE FROM IndexTable")
            pages = AnswerPreview()
            CType(f.Panel1.Controls(button), Button).PerformClick()
            Assert.True(Ink(pages(0), 0.04, 0.5) < 100)
        End Using
    End Sub

    <Fact>
    Sub PrintFormShowsPageCountsAndPreviewsEveryDrugPage()
        Using f = OpenMain(NewFolder(), Drugs(30))
            f.Button5.PerformClick()
            f.Button13.PerformClick()
            ' Stored choices of the index and a typed range show checked.
            print_yakuzai = False
            print_all = False
            Using p As New PrintForm
                p.Show()
                Assert.True(p.RadioButton1.Checked)
                Assert.True(p.RadioButton4.Checked)
                Dim last = Query("SELECT MAX(P) FROM PrintTable").Rows(0)(0)
                Assert.Equal("1～" & last, p.TextBox4.Text)
                Assert.Equal("1～3", p.TextBox3.Text)
                p.RadioButton2.Checked = True
                p.RadioButton3.Checked = True
                p.ComboBox2.Text = "普通"
                Dim pages = AnswerPreview()
                p.Button1.PerformClick()
                Assert.Equal(CInt(last), pages.Count)
                Assert.All(pages, Sub(pg) Assert.True(Ink(pg) > 500))
            End Using
        End Using
    End Sub

    <Fact>
    Sub PrintFormPrintsTheIndexToThePrinterBetweenPreviews()
        Dim outDir = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Directory.CreateDirectory(outDir)
        Dim before = Directory.GetFiles(outDir).Length
        Using f = OpenMain(NewFolder(), Drugs(30))
            f.Button5.PerformClick()
            f.Button13.PerformClick()
            Using p As New PrintForm
                p.Show()
                p.RadioButton1.Checked = True
                p.RadioButton3.Checked = True
                p.ComboBox1.Text = "A4"
                p.ComboBox2.Text = "普通"
                Dim first = AnswerPreview()
                p.Button1.PerformClick()
                Answer(Function(d) d.GetType().Name = "DialogForm", Sub(d) d.AcceptButton.PerformClick())
                p.Button2.PerformClick()
                Dim second = AnswerPreview()
                p.Button1.PerformClick()
                Assert.Equal(3, first.Count)
                Assert.Equal(3, second.Count)
                Assert.All(first.Concat(second), Sub(pg) Assert.True(Ink(pg) > 500))
            End Using
        End Using
        Dim waited = 0
        While Directory.GetFiles(outDir).Length = before And waited < 60000
            Threading.Thread.Sleep(500)
            waited += 500
        End While
        ' A preview that printed would be a second job, close behind the first.
        Threading.Thread.Sleep(5000)
        Assert.Equal(before + 1, Directory.GetFiles(outDir).Length)
    End Sub

    <Theory>
    <InlineData("普通", "昇順", "1 2 3 4 5 6 7 8")>
    <InlineData("普通", "降順", "8 7 6 5 4 3 2 1")>
    <InlineData("偶数のみ", "昇順", "2 4 6 8")>
    <InlineData("奇数のみ", "降順", "7 5 3 1")>
    <InlineData("袋とじ", "昇順", "1|2 3|4 5|6 7|8")>
    <InlineData("２つ折り", "昇順", "2|3 4|1 6|7 8|5")>
    <InlineData("２つ折り", "降順", "8|5 6|7 4|1 2|3")>
    <InlineData("２つ折り表", "昇順", "2|3 6|7")>
    <InlineData("２つ折り裏", "昇順", "4|1 8|5")>
    <InlineData("２つ折り", "昇順", "6|7 8|5", 6)>
    <InlineData("袋とじ", "昇順", "3|4", 4)>
    Sub SheetsCarryTheirPagesInPrintOrder(ByVal houhou As String, ByVal order As String, ByVal expected As String, Optional ByVal page As Integer = 0)
        Using f = MarkedPages(8)
            Using p As New PrintForm
                p.Show()
                p.RadioButton2.Checked = True
                p.RadioButton3.Checked = page = 0
                p.RadioButton4.Checked = page > 0
                p.TextBox1.Text = page
                p.TextBox2.Text = page
                p.ComboBox1.Text = "A4"
                p.ComboBox2.Text = houhou
                p.ComboBox3.Text = order
                Dim sheets = AnswerPreview()
                p.Button1.PerformClick()
                Dim ss = If(houhou = "袋とじ" Or houhou.StartsWith("２つ折り"), 0.7070707, 1)
                Assert.Equal(expected, String.Join(" ", sheets.ConvertAll(Function(s) SheetPages(s, ss))))
            End Using
        End Using
    End Sub

    <Theory>
    <InlineData(True, "3", "4", 1, 5)>
    <InlineData(False, "2", "4", 2, 4)>
    <InlineData(False, "4", "2", 2, 4)>
    <InlineData(False, "", "", 1, 5)>
    <InlineData(False, "0", "9", 1, 5)>
    <InlineData(False, "a", "b", 1, 5)>
    <InlineData(False, "2.4", "3", 2, 3)>
    Sub PageRangeFallsBackToTheWholeBook(ByVal all As Boolean, ByVal start As String, ByVal finish As String, ByVal sp As Integer, ByVal ep As Integer)
        Using f = MarkedPages(5)
            Using p As New PrintForm
                p.Show()
                p.RadioButton3.Checked = all
                p.RadioButton4.Checked = Not all
                p.TextBox1.Text = start
                p.TextBox2.Text = finish
                CallPrivate(p, "PageCheckD")
                Assert.Equal(sp, PrivateField(p, "sp"))
                Assert.Equal(ep, PrivateField(p, "ep"))
            End Using
        End Using
    End Sub
End Class
