Imports System.IO

Public Class MainFormTests

    <Fact>
    Sub StartLoadsTheBuiltInLayout()
        Using f = OpenMain("")
            Assert.Equal("カンマ", f.ComboBox1.Text)
            Assert.True(f.CheckBox1.Checked)
            Assert.Equal(18, clmnm.Length)
            Assert.Equal("販売名", clmnm(1))
        End Using
    End Sub

    <Fact>
    Sub ChoosingADrugFileSetsTheDatabaseBesideIt()
        Dim dir = NewFolder()
        Dim file = WriteList(dir, ",", Drugs(2))
        Using f = OpenMain("")
            AnswerFile(f.OpenFileDialog1, file)
            f.Button2.PerformClick()
            Assert.Equal(file, f.TextBox1.Text)
            Assert.Equal(Path.Combine(dir, "printdata.mdb"), mdb_file_name)
            Assert.Contains("Data Source=" & mdb_file_name, ConString)
            ' Once a database is set, another drug file keeps it.
            Dim other = Path.Combine(NewFolder(), "other.txt")
            IO.File.WriteAllText(other, "")
            AnswerFile(f.OpenFileDialog1, other)
            f.Button2.PerformClick()
            Assert.Equal(other, f.TextBox1.Text)
            Assert.Equal(Path.Combine(dir, "printdata.mdb"), mdb_file_name)
        End Using
    End Sub

    <Theory>
    <InlineData(False, True)>
    <InlineData(False, False)>
    <InlineData(True, True)>
    <InlineData(True, False)>
    Sub ReadingAListTakesTheDelimiterAndHeaderSetting(ByVal tab As Boolean, ByVal header As Boolean)
        Dim rows As New List(Of String())
        If header Then rows.Add(HeaderLine)
        rows.AddRange(Drugs(5))
        Using f = OpenMain(WriteList(NewFolder(), If(tab, vbTab, ","), rows), tab, header)
            Dim sdt As DataTable = f.DataGridView1.DataSource
            Assert.Equal(18, sdt.Columns.Count)
            Assert.Equal(rows.Count, sdt.Rows.Count)
            Assert.Equal("薬剤4", sdt.Rows(rows.Count - 1)(1))
            Assert.Equal(If(header, "販売名", "C1"), clmnm(1))
            Assert.Equal(If(header, "販売名", "C1"), f.DataGridView1.Columns(1).HeaderText)
        End Using
    End Sub

    <Fact>
    Sub AFirstRecordAfterABlankLineOrOverTwoLinesSetsTheColumns()
        Dim quoted = CType(HeaderLine.Clone(), String())
        quoted(1) = """販売" & vbCrLf & "名"""
        For Each rows In {New List(Of String()) From {New String() {""}, HeaderLine}, New List(Of String()) From {quoted}}
            rows.AddRange(Drugs(3))
            Using f = OpenMain(WriteList(NewFolder(), ",", rows))
                Dim sdt As DataTable = f.DataGridView1.DataSource
                Assert.Equal(18, sdt.Columns.Count)
                Assert.Equal(4, sdt.Rows.Count)
                Assert.Equal("薬剤2", sdt.Rows(3)(1))
            End Using
        Next
    End Sub

    <Fact>
    Sub StopEndsALongRead()
        Using f = OpenMain(WriteList(NewFolder(), ",", Drugs(3000)))
            Dim t As New Timer With {.Interval = 1}
            AddHandler t.Tick, Sub()
                                   t.Stop()
                                   f.Button14.PerformClick()
                               End Sub
            t.Start()
            f.Button1.PerformClick()
            Dim n As Integer = CType(f.DataGridView1.DataSource, DataTable).Rows.Count
            Assert.InRange(n, 1, 2999)
            Assert.True(f.Button1.Enabled)
        End Using
    End Sub

    <Fact>
    Sub PreviewLaysOutAndDrawsTheFirstPages()
        Using f = OpenMain(NewFolder(), Drugs(30))
            Dim pages = AnswerPreview()
            f.Button4.PerformClick()
            Dim laid As DataTable = pdt
            Assert.NotEmpty(laid.Select("P = '1'"))
            Assert.NotEmpty(laid.Select("P = '2'"))
            ' Odd records repeat the code prefix before them, so their 同上 column prints 同上.
            Dim same = laid.Select("S = '【効果用法】同上'").Length
            Assert.InRange(laid.Select("S = '【効果用法】高血圧症'").Length - same, 0, 1)
            Assert.True(same > 2)
            Assert.True(pages.Count >= 2)
            Assert.All(pages, Sub(p) Assert.True(Ink(p) > 500))
        End Using
    End Sub

    <Fact>
    Sub SettingsRoundTripThroughTheSettingsFile()
        Dim dir = NewFolder()
        Using f = OpenMain(dir, Drugs(4))
            f.Button5.PerformClick()
            ' Saving under the database's own name keeps the database.
            AnswerFile(f.SaveFileDialog1, Path.Combine(dir, "printdata.txt"))
            f.Button8.PerformClick()
            Assert.True(IO.File.Exists(Path.Combine(dir, "printdata.mdb")))
            clmx(1) = 7
            clmkh2(3) = "後"
            page_fs = 10.5
            head_str1 = "見出し"
            nagashikomi = "しない"
            print_houhou = "袋とじ"
            index_ul = False
            indkh(3) = "分"
            indfs(4) = 8.5
            Dim file = Path.Combine(dir, "my.txt")
            AnswerFile(f.SaveFileDialog1, file)
            f.Button8.PerformClick()
            Dim saved = Settings()
            ' The database was copied beside the settings file under its new name.
            Assert.True(IO.File.Exists(Path.Combine(dir, "my.mdb")))
            Assert.Equal(Path.Combine(dir, "my.mdb"), mdb_file_name)

            InitLayoutSetting2()
            ConString = ""
            AnswerFile(f.OpenFileDialog1, file)
            f.Button9.PerformClick()
            Assert.Equal(saved, Settings())
            Assert.Equal("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & Path.Combine(dir, "my.mdb"), ConString)
        End Using
    End Sub

    <Fact>
    Sub DrugCalculationWritesEveryItemAndOneIndexRowPerRecord()
        Dim dir = NewFolder()
        Using f = OpenMain(dir, Drugs(30))
            f.Button5.PerformClick()
            Assert.True(IO.File.Exists(Path.Combine(dir, "printdata.mdb")))
            Dim first = Query("SELECT * FROM PrintTable").Rows.Count
            ' A second run empties the tables before filling them again.
            f.Button5.PerformClick()
            Dim items = Query("SELECT * FROM PrintTable")
            Assert.Equal(first, items.Rows.Count)
            Assert.True(items.Compute("MAX(P)", "") >= 3)
            Assert.Equal(GetType(Boolean), items.Columns("FB").DataType)
            ' The first two pages hold what the preview lays out for them.
            CallPrivate(f, "Preview_Keisan", "V"c)
            For Each r As DataRow In CType(pdt, DataTable).Select("P = '1' OR P = '2'")
                Assert.Single(items.Select(String.Format("P = {0} AND X = {1} AND Y = {2} AND S = '{3}'", r("P"), r("X"), r("Y"), r("S"))))
            Next
            Assert.Equal(items.Select("P <= 2").Length, CType(pdt, DataTable).Select("P = '1' OR P = '2'").Length)
            Dim index = Query("SELECT * FROM IndexTable")
            Assert.Equal(30, index.Rows.Count)
            Assert.Single(index.Select("CD = '11000000F1' AND DN = '薬剤1' AND AN = '先発1' AND ANK = 'セン1' AND C1 = '分類0'"))
        End Using
        ' A record shorter than the header leaves its missing cells empty.
        Dim rows = Drugs(3)
        rows.Add(New String() {"12000000F0"})
        Using f = OpenMain(NewFolder(), rows)
            f.Button5.PerformClick()
            Assert.Equal(4, Query("SELECT * FROM IndexTable").Rows.Count)
        End Using
    End Sub
End Class
