' Loads a delimited text file of drug records into a table and lays each record out on numbered
' pages, using per-column positions, fonts and flags from the layout settings (the clm*, page_*,
' head_* and ind* values). Preview_Keisan drives the layout: for each record, GetBlockHeight
' places the columns, GetRectHeight wraps their text into rows of pdtt, and CopyPrinData shifts
' those rows across page breaks into pdt for preview or into PrintTable through AddMdb. The
' print-mode run also writes one IndexTable row per record; Button13_Click turns these into three
' paged listings in IndexPrintTable, and the IndexPreview methods draw first pages of them.
' Button8_Click and Button9_Click write and read the settings in one fixed line order. The long
' loops check tyuudan after Application.DoEvents, so Button14 can stop them.
Imports System.Text
Imports Microsoft.VisualBasic.FileIO
Imports System.IO
Imports System.Data.OleDb

Public Class MainForm
    ''' <summary>
    ''' Only Button14_Click sets this. Each long job clears it at its start, and the read, layout
    ''' and index loops stop early when they see it, keeping what they produced so far.
    ''' </summary>
    Dim tyuudan As Boolean '中断
    ''' <summary>
    ''' Holds every record of the read file as text columns named C0, C1 and so on. When CheckBox1
    ''' is set, row 0 is the header line and the layout skips it.
    ''' </summary>
    Dim sdt = New DataTable '全体table
    ''' <summary>
    ''' AddPdtt fills this during GetBlockHeight, and it is cleared before each record. It therefore
    ''' holds only the rows of the record being laid out, in the 11-column order that InitPdtt
    ''' creates.
    ''' </summary>
    Public pdtt = New DataTable '計算後１ページ分data table
    ''' <summary>
    ''' SortClum builds this. Position k holds the column index of the k-th printed item in
    ''' top-to-bottom, left-to-right order, and the print_* arrays use the same positions.
    ''' </summary>
    Dim sorted_cl() As Integer '使うカラムへの番号を昇順に整列した配列
    ''' <summary>
    ''' Number of columns with clmck1 set. Only positions 0 to obj_no - 1 of sorted_cl and the
    ''' print_* arrays are in use.
    ''' </summary>
    Dim obj_no As Integer '使うカラム数
    ''' <summary>
    ''' Preview_Keisan resizes these per-item arrays to obj_no, and GetBlockHeight refills them for
    ''' each record in hundredths of an inch. print_h is the height the item takes on the page,
    ''' while print_ho is its configured box height.
    ''' </summary>
    Dim print_x() As Integer '印刷物のx座標
    Dim print_y() As Integer '印刷物のy座標
    Dim print_w() As Integer '印刷物のw座標
    Dim print_h() As Integer '印刷物のｈ座標
    Dim print_ho() As Integer '印刷物のオリジナル高さ
    ''' <summary>
    ''' One font per printed item, built once per layout run from its column settings.
    ''' </summary>
    Dim print_ft() As Font '印刷物のフォントデータ
    ''' <summary>
    ''' Usable page height, print_bm minus print_tp. It turns an overflow length into a number of
    ''' pages plus an offset on the last one.
    ''' </summary>
    Dim print_ht As Integer '印刷物の高さ
    ''' <summary>
    ''' Page the layout is on. CopyPrinData reads it for the even/odd test before Preview_Keisan
    ''' advances it.
    ''' </summary>
    Dim print_page As Integer '印刷するページ数
    ''' <summary>
    ''' Top of the next record on the current page. It lies between print_tp and print_bm after each
    ''' record is placed.
    ''' </summary>
    Dim print_by As Integer '印刷するy座標

    ''' <summary>
    ''' The PrintPage handlers use this as the page to draw and advance it after each page.
    ''' Button13_Click also uses it as the page counter for index rows, and PrePrint resets it to 1.
    ''' </summary>
    Dim current_page As Integer

    ''' <summary>
    ''' PrePrint builds this font for the page number drawn on every drug page.
    ''' </summary>
    Dim page_font As Font
    ''' <summary>
    ''' Top and bottom margins in hundredths of an inch, set at the start of each layout run.
    ''' </summary>
    Dim print_tp As Integer
    Dim print_bm As Integer

    ''' <summary>
    ''' PrePrint builds this font for the header text drawn on every drug page.
    ''' </summary>
    Dim head_font As Font

    ''' <summary>
    ''' True while the current record's code begins with the same 8 characters as the previous
    ''' record's. GetBlockHeight then prints the fixed text 同上 for columns marked with clmck3.
    ''' </summary>
    Dim same_code As Boolean
    ''' <summary>
    ''' Chooses the drawing routine that PrintDocument2_PrintPage calls: DR, I1, I2 or I3. The
    ''' preview buttons set it before showing the dialog.
    ''' </summary>
    Dim select_print_data As String

    ''' <summary>
    ''' Lets the user pick the data file. Its path goes to TextBox1, whose change handler stores it
    ''' in csv_file_name.
    ''' </summary>
    Private Sub Button2_Click( _
    ByVal sender As System.Object, _
    ByVal e As System.EventArgs) _
    Handles Button2.Click

        'ファイル読み込み

        If OpenFileDialog1.ShowDialog() = _
        Windows.Forms.DialogResult.OK Then
            'Windows.Forms.DialogResult.OKとは、
            'ユーザーの応答が、[OK]をクリックしたことを表す

            'テキストボックスに選択されたファイル名を表示する
            TextBox1.Text = OpenFileDialog1.FileName
            ' The database path is derived only when none is set yet, so a path chosen through a
            ' settings file in Button9_Click is kept. Otherwise the path is printdata.mdb in the
            ' chosen file's folder.
            If ConString = "" Then
                mdb_file_name = IO.Path.Combine(IO.Path.GetDirectoryName(TextBox1.Text), "printdata.mdb")
                ConString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & _
                             mdb_file_name
            End If
        End If

    End Sub

    ''' <summary>
    ''' Setting CheckBox1 and ComboBox1 here raises their change handlers at the end of the class
    ''' whenever the value changes, and those handlers copy the values into first_line_is_name and
    ''' kugiri_kigou. The last two lines then put back whatever those settings hold after
    ''' InitLayoutSetting2.
    ''' </summary>
    Private Sub Form1_Load( _
    ByVal sender As System.Object, _
    ByVal e As System.EventArgs) _
    Handles MyBase.Load
        'Comboboxデータ設定
        Me.ComboBox1.Items.Add("カンマ")
        Me.ComboBox1.Items.Add("タブ")
        Me.ComboBox1.Text = "タブ"
        Me.CheckBox1.Checked = True
        InitLayoutSetting2()
        CheckBox1.Checked = first_line_is_name
        ComboBox1.Text = kugiri_kigou

    End Sub

    ''' <summary>
    ''' Reads the chosen file into sdt, shows it in the grid, and gives every column a name in clmnm
    ''' for the layout forms and the settings file.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, _
                               ByVal e As System.EventArgs) _
                               Handles Button1.Click
        'データ読み込み
        Dim i As Integer
        ' With no file chosen, nothing happens.
        If TextBox1.Text = "" Then
            Exit Sub
        End If
        ' Controls are disabled first, so a second click cannot start another read while DoEvents
        ' runs inside readCSV.
        SetButtonEnabled(False)
        tyuudan = False
        readCSV(TextBox1.Text)
        DataGridView1.DataSource = sdt
        ' This is called with the column count before the loops below, because those loops index
        ' clmnm up to that count.
        ReDimLayoutSetting(sdt.columns.count)
        ' With a header line, each non-empty cell of row 0 becomes that column's name, and an
        ' empty cell falls back to C plus its index. For example, an empty third cell gives C2.
        ' Row 0 stays in sdt, and Preview_Keisan skips it.
        If CheckBox1.Checked = True Then
            For i = 0 To sdt.columns.count - 1
                If sdt.rows(0).item(i) <> "" Then
                    DataGridView1.Columns(i).HeaderText = sdt.rows(0).item(i)
                    clmnm(i) = sdt.rows(0).item(i)
                Else
                    DataGridView1.Columns(i).HeaderText = "C" & i
                    clmnm(i) = "C" & i
                End If
            Next
        Else
            For i = 0 To sdt.columns.count - 1
                clmnm(i) = "C" & i
            Next
        End If
        SetButtonEnabled(True)
    End Sub
    ''' <summary>
    ''' Parses the file with the delimiter picked in ComboBox1 and appends each record to sdt as a
    ''' row of strings. Any text other than the tab entry selects the comma.
    ''' </summary>
    Sub readCSV(ByVal filename As String)
        'CSVファイルの読み込み
        Dim str As String
        Dim c As Integer
        ' The file is always decoded as Shift_JIS, whatever it contains.
        Dim sjis As Encoding = Encoding.GetEncoding("shift_jis")
        ToolStripStatusLabel1.Text = "読み込み中"
        ' Both rows and columns are cleared, so a file with a different column count starts from
        ' scratch.
        sdt.clear()
        sdt.columns.clear()
        If ComboBox1.Text = "タブ" Then
            str = vbTab
        Else
            str = ","
        End If
        SetButtonEnabled(False)

        Try

            'TextFieldParserオブジェクトの作成
            Using parser As New TextFieldParser(filename, sjis)
                parser.TextFieldType = FieldType.Delimited
                parser.SetDelimiters(str)
                Dim fields As String()
                Dim lnno As Long = 0
                'データフィールドの最後の行まで繰り返す
                tyuudan = False
                While Not parser.EndOfData
                    'フィールドを読み込む
                    fields = parser.ReadFields()
                    ' The first record fixes the column count, and the columns are named C0, C1
                    ' and so on.
                    If sdt.Columns.Count = 0 Then
                        For c = 0 To UBound(fields, 1)
                            sdt.Columns.Add("C" & c)
                        Next
                    End If
                    ' A record longer than the first is cut to the column count. For example, 7
                    ' fields with 5 columns keeps fields 0 to 4. A shorter record is added as it
                    ' is, and its remaining cells stay empty.
                    If fields.Length > sdt.columns.count Then
                        ReDim Preserve fields(sdt.columns.count - 1)
                        sdt.Rows.Add(fields)
                    Else
                        sdt.Rows.Add(fields)
                    End If
                    ' Shows the parser's current line. DoEvents lets the label repaint and lets a
                    ' click on Button14 set tyuudan, which ends the loop with the rows read so
                    ' far.
                    ToolStripStatusLabel2.Text = parser.LineNumber
                    Application.DoEvents()
                    If tyuudan = True Then
                        Exit While
                    End If
                End While
            End Using
        Catch ex As MalformedLineException
            ' A line that cannot be parsed ends the read with a message, and the rows already
            ' added stay in sdt.
            MsgBox(ex.Message)
        End Try
        ToolStripStatusLabel1.Text = "読み込み終了"

        SetButtonEnabled(True)
    End Sub
    ''' <summary>
    ''' Turns the action buttons and the read options on or off together, so no second job can start
    ''' while one runs. Button14 is not in this list, so it stays usable to set tyuudan.
    ''' </summary>
    Private Sub SetButtonEnabled(ByVal en As Boolean)
        Button1.Enabled = en
        Button2.Enabled = en
        Button3.Enabled = en
        Button4.Enabled = en
        Button5.Enabled = en
        Button6.Enabled = en
        Button7.Enabled = en
        Button8.Enabled = en
        Button9.Enabled = en
        Button10.Enabled = en
        Button11.Enabled = en
        Button12.Enabled = en
        Button13.Enabled = en
        CheckBox1.Enabled = en
        ComboBox1.Enabled = en
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        'レイアウト設定
        LayoutForm.ShowDialog()
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        'レイアウト設定
        LayoutForm2.ShowDialog()
    End Sub

    ''' <summary>
    ''' Builds the drug pages in preview mode, lets PrePrint reset current_page and the fonts, and
    ''' selects DR so PrintPage draws from pdt. The layout must run before the dialog opens, because
    ''' the PrintPage handler reads pdt.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        '薬剤情報プレビュー作成
        Preview_Keisan("V")

        '印刷関連設定
        PrePrint()


        '薬剤情報印刷関連設定
        select_print_data = "DR"

        PrintPreviewDialog1.ShowDialog()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        '印刷開始
        PrintForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Prepares PrintDocument2 for any of the four previews: A4 portrait paper, page counter back
    ''' to 1, and the fonts that DrugPreviewPrintData uses for the page number and page header.
    ''' </summary>
    Private Sub PrePrint()
        '印刷関連設定

        'プレビュー設定 

        Dim fn As String
        Dim fs As Single
        Dim fst As FontStyle

        Dim psize As Printing.PaperSize
        Dim paker As Printing.PaperKind

        paker = Printing.PaperKind.A4
        ' Takes the printer's A4 entry if it has one, and the last one if there are several.
        ' Without an A4 entry, the printer's default size stays.
        For Each psize In PrintDocument2.PrinterSettings.PaperSizes
            If psize.Kind = paker Then
                PrintDocument2.DefaultPageSettings.PaperSize = psize
            End If
        Next
        PrintDocument2.DefaultPageSettings.Landscape = False
        PrintPreviewDialog1.Document = PrintDocument2
        current_page = 1


        '欄外表示データ
        fst = FontStyle.Regular
        ' Style flags are added together. Each flag is a separate bit and is added at most once,
        ' so the sum equals combining them with Or. For example, Bold plus Underline gives both.
        If page_fb = True Then
            fst = fst + FontStyle.Bold
        End If
        If page_fi = True Then
            fst = fst + FontStyle.Italic
        End If
        If page_fu = True Then
            fst = fst + FontStyle.Underline
        End If
        ' An empty font name falls back to the fixed Gothic font, and a size of 0 falls back to 9
        ' points. Columns and index items use the same defaults.
        If page_fn = "" Then
            fn = "ＭＳ ゴシック"
        Else
            fn = page_fn
        End If
        If page_fs = 0 Then
            fs = 9
        Else
            fs = page_fs
        End If
        page_font = New Font(fn, fs, fst)

        '見出し
        fst = FontStyle.Regular
        If head_fb = True Then
            fst = fst + FontStyle.Bold
        End If
        If head_fi = True Then
            fst = fst + FontStyle.Italic
        End If
        If head_fu = True Then
            fst = fst + FontStyle.Underline
        End If
        If head_fn = "" Then
            fn = "ＭＳ ゴシック"
        Else
            fn = head_fn
        End If
        If head_fs = 0 Then
            fs = 9
        Else
            fs = head_fs
        End If
        head_font = New Font(fn, fs, fst)
    End Sub

    ''' <summary>
    ''' Collects the columns whose clmck1 is set and orders them by configured y, then x, so
    ''' GetBlockHeight places items above before items below them. Example: column 0 (x 10, y 5),
    ''' column 2 (x 0, y 5) and column 3 (x 0, y 0) come out as 3, 2, 0.
    ''' </summary>
    Private Sub SortClum()
        '移動カラムのための関数
        '設定されたクラムのオブジェクト数と順番を求める
        Dim i As Integer, j As Integer, temp As Integer
        Dim xx(clmnm.Length - 1) As Integer
        Dim yy(clmnm.Length - 1) As Integer
        ' sorted_cl gets one slot per column, but only the first obj_no slots are filled. xx and
        ' yy carry the positions alongside the indices while sorting.
        ReDim sorted_cl(clmnm.Length - 1)
        obj_no = 0
        For i = 0 To clmnm.Length - 1
            If clmck1(i) = True Then
                sorted_cl(obj_no) = i
                xx(obj_no) = clmx(i)
                yy(obj_no) = clmy(i)
                obj_no = obj_no + 1
            End If
        Next
        ' Each pass compares position i with every later position. It swaps when the later item is
        ' higher, or level and further left, so after pass i position i holds the smallest (y, x)
        ' of the rest.
        For i = 0 To obj_no - 1
            For j = i To obj_no - 1
                If yy(i) > yy(j) Then
                    temp = sorted_cl(i)
                    sorted_cl(i) = sorted_cl(j)
                    sorted_cl(j) = temp
                    temp = xx(i)
                    xx(i) = xx(j)
                    xx(j) = temp
                    temp = yy(i)
                    yy(i) = yy(j)
                    yy(j) = temp
                ElseIf yy(i) = yy(j) Then
                    If xx(i) > xx(j) Then
                        temp = sorted_cl(i)
                        sorted_cl(i) = sorted_cl(j)
                        sorted_cl(j) = temp
                        temp = xx(i)
                        xx(i) = xx(j)
                        xx(j) = temp
                        temp = yy(i)
                        yy(i) = yy(j)
                        yy(j) = temp
                    End If
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Writes one item's text into pdtt for print_page and returns its height in hundredths of an
    ''' inch. With ck set, the text is stored as one row with the box's width and height, drawn
    ''' clipped to that box, and the box height H is returned. Otherwise the text is wrapped to
    ''' width W. Each line is stored with W and H of 0, so DrugPreviewPrintData draws it at a point,
    ''' and the result is the line count times the font's line height.
    ''' </summary>
    Private Function GetRectHeight(ByVal X As Integer, ByVal Y As Integer, ByVal W As Integer, _
                        ByVal H As Integer, ByVal F As Font, ByVal S As String, ByVal ck As Boolean) As Single
        '文字列データの改行定数
        Dim s2 As String
        Dim the_h As Single
        Dim c_h As Single
        Dim hy As Single
        Dim i As Integer
        Dim s4 As String
        Dim gr As Graphics
        Dim gr_w As Integer
        Dim kiso As String


        ' Characters that must not start a line. When one of these, or a character alone on its
        ' line, pushes a line past W, it stays on that line, which may then run wider than W.
        kiso = "!"",.)}、。」，．）｝"

        ' This Graphics is used only to measure strings. Pixel width divided by DpiX times 100
        ' gives hundredths of an inch, the same unit as W.
        gr = Me.CreateGraphics()

        ' hy is still 0 here, so the box is placed at Y.
        If ck = True Then
            AddPdtt(print_page, X, Y + hy, W, H, F.Name, _
            F.Size, F.Bold, F.Italic, F.Underline, S)
            the_h = H
            gr.Dispose()
        Else
            ' GetHeight at 100 dpi gives the line spacing directly in hundredths of an inch.
            c_h = F.GetHeight(100) '一行高さ
            hy = 0
            s4 = ""
            For i = 0 To S.Length - 1
                ' Line feeds are dropped and apostrophes are shown as spaces. A carriage return is
                ' kept in the line and ends it below.
                If S(i) = vbLf Then
                ElseIf S(i) = "'" Then
                    s4 = s4 & " "
                Else
                    s4 = s4 & S(i)
                End If
                gr_w = gr.MeasureString(s4, F).Width / gr.DpiX * 100
                ' When character i makes the line too wide, the line is closed without it, and i
                ' is stepped back so that character starts the next line. Example: with W 100,
                ' adding d to abc measures 104, so abc is stored and d is read again. A closing
                ' mark from kiso, or a lone character wider than W, stays on the line instead.
                If gr_w > W Then
                    If kiso.Contains(S(i)) Or s4.Length = 1 Then
                        s2 = s4
                    Else
                        s2 = s4.Substring(0, s4.Length - 1)
                        i = i - 1
                    End If
                    AddPdtt(print_page, X, Y + hy, 0, 0, F.Name, _
                    F.Size, F.Bold, F.Italic, F.Underline, s2)
                    s4 = ""
                    hy = hy + c_h
                ElseIf (S(i) = vbCr And Not s4 = vbCr) Or i = S.Length - 1 Then
                    AddPdtt(print_page, X, Y + hy, 0, 0, F.Name, _
                    F.Size, F.Bold, F.Italic, F.Underline, s4)
                    s4 = ""
                    hy = hy + c_h
                End If
            Next
            gr.Dispose()
            ' Example: three stored lines with a line height of 15 give 45.
            the_h = hy
        End If
        Return (the_h)
    End Function

    ''' <summary>
    ''' Prepares the database and runs the print-mode layout. That run fills PrintTable with every
    ''' positioned string and IndexTable with one row per record.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        '薬剤情報印刷データ作成

        If TextBox1.Text = "" Then
            Exit Sub
        End If

        tyuudan = False

        If ConString = "" Then
            mdb_file_name = IO.Path.Combine(IO.Path.GetDirectoryName(TextBox1.Text), "printdata.mdb")
            ConString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & _
                         mdb_file_name
        End If
        ' An existing database keeps its tables but loses all their rows, so each run starts from
        ' empty tables.
        If File.Exists(mdb_file_name) Then
            'MDBを全部削除

            Dim cn As New OleDbConnection
            Dim cm As New OleDbCommand

            Try
                cn.ConnectionString = ConString
                cm.Connection = cn
                cn.Open()

                cm.CommandText = "DELETE FROM PrintTable"
                cm.ExecuteNonQuery()
                cm.CommandText = "DELETE FROM IndexTable"
                cm.ExecuteNonQuery()
                cm.CommandText = "DELETE FROM IndexPrintTable"
                cm.ExecuteNonQuery()

            Catch ex As Exception
                MsgBox(ex.ToString, , "エラー")
            Finally
                If cn IsNot Nothing Then
                    'データベースを閉じる
                    cn.Close()
                End If
            End Try
        Else
            'Actxを使ったMDB作成
            Dim catalog As ADOX.Catalog
            Dim table As ADOX.Table
            Dim strTableName As String

            ' Otherwise a new database file is created through ADOX with the three tables.
            ' PrintTable and IndexPrintTable use the same column layout as pdt, so rows copied
            ' from pdtt fit them.
            Try
                'Catalogオブジェクトのインスタンス生成
                catalog = New ADOX.CatalogClass()
                'COMオブジェクト Catalog の Create メソッドの 
                '引数にコネクション文字列を指定

                catalog.Create(ConString)

                'テーブル名を指定
                strTableName = "PrintTable"

                'テーブルオブジェクトを生成
                table = New ADOX.TableClass()

                'テーブル名とフィールドおよび属性を設定
                'テーブル名を設定
                With table
                    .Name = strTableName
                    'フィールドを追加（フィールド名, 型, 長さ）
                    .Columns.Append("P", ADOX.DataTypeEnum.adInteger, 0)
                    .Columns.Append("X", ADOX.DataTypeEnum.adInteger, 0)
                    .Columns.Append("Y", ADOX.DataTypeEnum.adInteger, 0)
                    .Columns.Append("W", ADOX.DataTypeEnum.adInteger, 0)
                    .Columns.Append("H", ADOX.DataTypeEnum.adInteger, 0)
                    .Columns.Append("FN", ADOX.DataTypeEnum.adVarWChar, 255)
                    .Columns.Append("FS", ADOX.DataTypeEnum.adSingle, 0)
                    .Columns.Append("FB", ADOX.DataTypeEnum.adBoolean, 0)
                    .Columns.Append("FI", ADOX.DataTypeEnum.adBoolean, 0)
                    .Columns.Append("FU", ADOX.DataTypeEnum.adBoolean, 0)
                    ' In PrintTable, S is long text, so a wrapped line or box text is not cut at
                    ' 255 characters the way IndexPrintTable's S is.
                    .Columns.Append("S", ADOX.DataTypeEnum.adLongVarWChar, 0)

                    ' W and H may hold no value in PrintTable.
                    .Columns.Item("W").Attributes = _
                    ADOX.ColumnAttributesEnum.adColNullable
                    .Columns.Item("H").Attributes = _
                    ADOX.ColumnAttributesEnum.adColNullable
                    'インデックスは不要かもだけど一応
                    .Indexes.Append("P", "P")

                End With
                'テーブルをカタログに追加
                catalog.Tables.Append(table)
                strTableName = "IndexTable"

                'テーブルオブジェクトを生成
                table = New ADOX.TableClass()

                'テーブル名とフィールドおよび属性を設定
                'テーブル名を設定
                With table
                    .Name = strTableName
                    'フィールドを追加（フィールド名, 型, 長さ）
                    .Columns.Append("P", ADOX.DataTypeEnum.adInteger, 0)
                    ' IndexTable holds the page, then the seven text columns that PageIndexSave
                    ' fills, in this order, from the code, name, namek, category1, category2,
                    ' advance and advancek columns of sdt.
                    .Columns.Append("CD", ADOX.DataTypeEnum.adVarWChar, 255)
                    .Columns.Append("DN", ADOX.DataTypeEnum.adVarWChar, 255)
                    .Columns.Append("DNK", ADOX.DataTypeEnum.adVarWChar, 255)
                    .Columns.Append("C1", ADOX.DataTypeEnum.adVarWChar, 255)
                    .Columns.Append("C2", ADOX.DataTypeEnum.adVarWChar, 255)
                    .Columns.Append("AN", ADOX.DataTypeEnum.adVarWChar, 255)
                    .Columns.Append("ANK", ADOX.DataTypeEnum.adVarWChar, 255)

                End With
                'テーブルをカタログに追加
                catalog.Tables.Append(table)
                strTableName = "IndexPrintTable"

                'テーブルオブジェクトを生成
                table = New ADOX.TableClass()

                'テーブル名とフィールドおよび属性を設定
                'テーブル名を設定
                With table
                    .Name = strTableName
                    'フィールドを追加（フィールド名, 型, 長さ）
                    .Columns.Append("P", ADOX.DataTypeEnum.adInteger, 0)
                    .Columns.Append("X", ADOX.DataTypeEnum.adInteger, 0)
                    .Columns.Append("Y", ADOX.DataTypeEnum.adInteger, 0)
                    .Columns.Append("W", ADOX.DataTypeEnum.adInteger, 0)
                    .Columns.Append("H", ADOX.DataTypeEnum.adInteger, 0)
                    .Columns.Append("FN", ADOX.DataTypeEnum.adVarWChar, 255)
                    .Columns.Append("FS", ADOX.DataTypeEnum.adSingle, 0)
                    .Columns.Append("FB", ADOX.DataTypeEnum.adBoolean, 0)
                    .Columns.Append("FI", ADOX.DataTypeEnum.adBoolean, 0)
                    .Columns.Append("FU", ADOX.DataTypeEnum.adBoolean, 0)
                    .Columns.Append("S", ADOX.DataTypeEnum.adVarWChar, 255)

                    'インデックスは不要かもだけど一応
                    .Indexes.Append("P", "P")

                End With
                'テーブルをカタログに追加
                catalog.Tables.Append(table)
            Catch ex As Exception
                MsgBox("病名データファイル作成失敗" & vbCrLf & ex.ToString)
            End Try
            'カタログオブジェクトの破棄
            catalog = Nothing

        End If
        ' P mode sends the laid-out rows to the database instead of pdt and writes the index rows.
        Preview_Keisan("P")
    End Sub
    ''' <summary>
    ''' Lays out every record from sdt on pages. With PorV V, the rows are collected in pdt for
    ''' preview and the run stops once it passes page 2. With P, the rows go to PrintTable and each
    ''' record also gets an IndexTable row.
    ''' </summary>
    Private Sub Preview_Keisan(ByVal PorV As Char)
        Dim sid As String
        Dim block_h As Integer
        Dim sid_old As String
        Dim find As Boolean
        Dim si As String
        Dim fss As Single
        Dim fstyle As FontStyle
        Dim i As Integer
        Dim cr As Integer
        Dim by As Integer
        Dim j As Integer

        ' by only matters at a page break, where it holds the length carried onto the following
        ' pages.
        by = 1
        ' Item order and fonts are fixed once per run, because every record uses the same layout.
        SortClum()
        ReDim print_x(obj_no - 1)
        ReDim print_y(obj_no - 1)
        ReDim print_w(obj_no - 1)
        ReDim print_h(obj_no - 1)
        ReDim print_ho(obj_no - 1)
        ReDim print_ft(obj_no - 1)
        ' Builds one font per printed item from its column settings, with the same fallbacks as
        ' PrePrint.
        For j = 0 To obj_no - 1
            fstyle = FontStyle.Regular
            If clmfb(sorted_cl(j)) = True Then
                fstyle = fstyle + FontStyle.Bold
            End If
            If clmfi(sorted_cl(j)) = True Then
                fstyle = fstyle + FontStyle.Italic
            End If
            If clmfu(sorted_cl(j)) = True Then
                fstyle = fstyle + FontStyle.Underline
            End If
            If clmft(sorted_cl(j)) = "" Then
                si = "ＭＳ ゴシック"
            Else
                si = clmft(sorted_cl(j))
            End If
            If clmfs(sorted_cl(j)) = 0 Then
                fss = 9
            Else
                fss = clmfs(sorted_cl(j))
            End If
            print_ft(j) = New Font(si, fss, fstyle)
        Next

        sid_old = ""
        sid = ""
        ' With a header line, the loop starts at row 1, so row 0 of sdt is skipped.
        If CheckBox1.Checked = True Then
            cr = 1
        Else
            cr = 0
        End If
        ' Repeat detection needs a code column inside the column range. Otherwise same_code is not
        ' updated in this run.
        If code_clm < 0 Or code_clm >= clmnm.Length Then
            find = False
        Else
            find = True
        End If

        print_page = 1
        ' Margins are converted from millimetres to hundredths of an inch. For example, page_tp 20
        ' gives 78.74, stored as 79.
        print_tp = page_tp / 25.4 * 100
        print_bm = page_bm / 25.4 * 100
        print_ht = print_bm - print_tp
        print_by = print_tp
        ' pdt and pdtt are rebuilt with their 11 text columns before any row is added.
        InitPdt()
        InitPdtt()
        ToolStripStatusLabel1.Text = "計算中"
        SetButtonEnabled(False)
        tyuudan = False

        For i = cr To sdt.rows.count - 1
            If PorV = "P" Then
                ' The index row takes print_page as it stands before this record's break check.
                PageIndexSave(i, print_page)
            End If
            ' pdtt is emptied for each record, so CopyPrinData handles only this record's rows.
            pdtt.clear()
            ToolStripStatusLabel2.Text = i
            If find = True Then
                ' Only the first 8 characters of the code are compared. For example, 12345678A
                ' after 12345678B gives same_code True.
                sid = Microsoft.VisualBasic.Left(sdt.Rows(i).item(code_clm), 8)
                If sid = sid_old Then
                    same_code = True
                Else
                    same_code = False
                End If
                sid_old = sid
            End If
            ' GetBlockHeight both measures the record and fills pdtt with its rows, placed from
            ' print_by.
            block_h = GetBlockHeight(i, print_by)
            ' The record no longer fits above the bottom margin. by becomes the length carried
            ' onto the following pages. It is the part below print_bm when the mode lets a record
            ' run on across this break, or the whole block height when the record moves to the
            ' next page intact. Example: print_tp 79, print_bm 1102 (so print_ht 1023), print_by
            ' 1000 and block_h 200. Running on gives by 98, the next page, and print_by 177. Moving
            ' intact gives by 200 and print_by 279.
            If print_by + block_h > print_bm Then
                ' CopyPrinData runs before print_page changes, so its even/odd test sees the page
                ' the record started on, the same page the branch below tests.
                CopyPrinData(True, PorV, print_by)
                ' print_by now lies below the bottom margin by the overflowing part. The
                ' nagashikomi text decides whether a record may run on: 偶→奇のみする from an even page
                ' only, 奇→偶のみする from an odd page only, しない never, and any other text always.
                print_by = print_by + block_h
                '幅印刷するかチェック
                If nagashikomi = "偶→奇のみする" Then
                    If print_page Mod 2 = 0 Then
                        by = print_by - print_bm
                    Else
                        by = block_h
                    End If
                ElseIf nagashikomi = "奇→偶のみする" Then
                    If print_page Mod 2 = 0 Then
                        by = block_h
                    Else
                        by = print_by - print_bm
                    End If
                ElseIf nagashikomi = "しない" Then
                    by = block_h
                Else
                    by = print_by - print_bm
                End If
                print_page = print_page + Int(by / print_ht) + 1
                print_by = print_tp + by Mod print_ht
                ' Preview mode stops after the first break that moves past page 2, so pdt holds
                ' only the opening pages.
                If print_page > 2 And PorV = "V" Then
                    Exit For
                End If
            Else
                ' The record fits, so its rows keep the positions GetBlockHeight gave them.
                CopyPrinData(False, PorV, print_by)

                print_by = print_by + block_h
            End If

            Application.DoEvents()
            If tyuudan = True Then
                Exit For
            End If
        Next

        ' The grid switches from the raw file to the laid-out rows. In P mode this table stays
        ' empty, because the rows went to the database.
        DataGridView1.DataSource = pdt
        ToolStripStatusLabel1.Text = "終了"
        SetButtonEnabled(True)
    End Sub

    ''' <summary>
    ''' Moves the current record's rows from pdtt into pdt (V) or PrintTable (P). When sw says the
    ''' record crosses the bottom margin, the rows are first shifted onto later pages. pby is the
    ''' record's top on the page where it started.
    ''' </summary>
    Private Sub CopyPrinData(ByVal sw As Boolean, ByVal PorV As Char, ByVal pby As Integer)
        Dim copy_data(10) As String
        Dim i As Integer
        Dim j As Integer
        Dim sk As Boolean
        Dim ox As Integer
        Dim oy As Integer

        ' sk uses the same mode test as Preview_Keisan. A record that runs on there has only its
        ' overflowing rows moved here, and a record that moves intact has all its rows shifted.
        If sw = True Then
            '印刷するかチェック
            If nagashikomi = "偶→奇のみする" Then
                If print_page Mod 2 = 0 Then
                    sk = True
                Else
                    sk = False
                End If
            ElseIf nagashikomi = "奇→偶のみする" Then
                If print_page Mod 2 = 0 Then
                    sk = False
                Else
                    sk = True
                End If
            ElseIf nagashikomi = "しない" Then
                sk = False
            Else
                sk = True
            End If
            For i = 0 To pdtt.rows.count - 1
                If sk = True Then
                    ' Running on, only rows whose Y lies below print_bm move. Example: print_tp
                    ' 79, print_bm 1102, print_ht 1023 and Y 1150 give ox 48, one page on, Y 127,
                    ' while a row at Y 1050 stays.
                    If pdtt.Rows(i).item("Y") > print_bm Then
                        ox = pdtt.Rows(i).item("Y") - print_bm
                        pdtt.Rows(i).item("P") = pdtt.Rows(i).item("P") + Int(ox / print_ht) + 1
                        pdtt.Rows(i).item("Y") = print_tp + ox Mod print_ht
                    End If
                Else
                    ' Moving intact, every row keeps its offset from the record top. Example: pby
                    ' 1000 and Y 1030 give oy 30, one page on, Y 109, so the record starts at
                    ' print_tp.
                    oy = pdtt.Rows(i).item("Y") - pby
                    pdtt.Rows(i).item("P") = pdtt.Rows(i).item("P") + Int(oy / print_ht) + 1
                    pdtt.Rows(i).item("Y") = print_tp + oy Mod print_ht
                End If
                ' All 11 cells are copied as text in column order, and pdt has the same columns as
                ' pdtt.
                For j = 0 To 10
                    copy_data(j) = pdtt.Rows(i).item(j)
                Next
                If PorV = "V" Then
                    pdt.Rows.Add(copy_data)
                ElseIf PorV = "P" Then
                    AddMdb(i)
                End If
            Next
        Else
            For i = 0 To pdtt.rows.count - 1
                For j = 0 To 10
                    copy_data(j) = pdtt.Rows(i).item(j)
                Next
                If PorV = "V" Then
                    pdt.Rows.Add(copy_data)
                ElseIf PorV = "P" Then
                    AddMdb(i)
                End If
            Next

        End If

    End Sub
    ''' <summary>
    ''' Inserts row i of pdtt into PrintTable. The numeric and yes/no cells are written into the SQL
    ''' text, and the font name and the string go in as the two ? markers. OleDb matches ? markers
    ''' by position, so the parameters must be added in the order FN then S, whatever their names.
    ''' </summary>
    Private Sub AddMdb(ByVal i As Integer)

        Dim ss As String

        ss = "INSERT INTO PrintTable(P, X, Y, W, H, FN, FS, FB, FI, FU, S)" + _
                       " VALUES(" + pdtt.Rows.Item(i).Item(0) + ", "
        ss = ss + pdtt.Rows.Item(i).Item(1) + ", "
        ss = ss + pdtt.Rows.Item(i).Item(2) + ", "
        ss = ss + pdtt.Rows.Item(i).Item(3) + ", "
        ss = ss + pdtt.Rows.Item(i).Item(4) + ", "
        ss = ss + "?, "
        ss = ss + pdtt.Rows.Item(i).Item(6) + ", "
        ss = ss + pdtt.Rows.Item(i).Item(7) + ", "
        ss = ss + pdtt.Rows.Item(i).Item(8) + ", "
        ss = ss + pdtt.Rows.Item(i).Item(9) + ", "
        ss = ss + "?)"


        Dim cn As OleDbConnection
        Dim cm As OleDbCommand
        cn = New OleDbConnection
        cm = New OleDbCommand
        ' Each row opens and closes its own connection. A failure shows a message, and the layout
        ' carries on with the next row.
        Try
            cn.ConnectionString = ConString
            cm.Connection = cn
            cn.Open()

            cm.CommandText = ss
            cm.Parameters.AddWithValue("@FN", pdtt.Rows.Item(i).Item(5))
            cm.Parameters.AddWithValue("@S", pdtt.Rows.Item(i).Item(10))
            cm.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            If cn IsNot Nothing Then
                'データベースを閉じる
                cn.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Adds one IndexTable row for record i, with the page number in the SQL text and seven text
    ''' values as ? parameters. A configured column index outside the column range gives an empty
    ''' string. For example, name_clm -1 stores an empty name.
    ''' </summary>
    Private Sub PageIndexSave(ByVal i As Integer, ByVal page As Integer)
        Dim ss As String
        Dim vals(6) As String
        Dim k As Integer
        Dim cn As OleDbConnection
        Dim cm As OleDbCommand
        ss = "INSERT INTO IndexTable(P, CD, DN, DNK, C1, C2, AN, ANK)" & _
                       " VALUES(" & page.ToString & ", ?, ?, ?, ?, ?, ?, ?)"
        If code_clm >= 0 And code_clm < clmnm.Length Then
            vals(0) = sdt.Rows.Item(i).Item(code_clm).ToString
        Else
            vals(0) = ""
        End If
        If name_clm >= 0 And name_clm < clmnm.Length Then
            vals(1) = sdt.Rows.Item(i).Item(name_clm).ToString
        Else
            vals(1) = ""
        End If
        If namek_clm >= 0 And namek_clm < clmnm.Length Then
            vals(2) = sdt.Rows.Item(i).Item(namek_clm).ToString
        Else
            vals(2) = ""
        End If
        If category1_clm >= 0 And category1_clm < clmnm.Length Then
            vals(3) = sdt.Rows.Item(i).Item(category1_clm).ToString
        Else
            vals(3) = ""
        End If
        If category2_clm >= 0 And category2_clm < clmnm.Length Then
            vals(4) = sdt.Rows.Item(i).Item(category2_clm).ToString
        Else
            vals(4) = ""
        End If
        If advance_clm >= 0 And advance_clm < clmnm.Length Then
            vals(5) = sdt.Rows.Item(i).Item(advance_clm).ToString
        Else
            vals(5) = ""
        End If
        If advancek_clm >= 0 And advancek_clm < clmnm.Length Then
            vals(6) = sdt.Rows.Item(i).Item(advancek_clm).ToString
        Else
            vals(6) = ""
        End If

        cn = New OleDbConnection
        cm = New OleDbCommand
        Try
            cn.ConnectionString = ConString
            cm.Connection = cn
            cn.Open()

            cm.CommandText = ss
            ' Parameters are added in the order of the ? markers: CD, DN, DNK, C1, C2, AN, ANK.
            For k = 0 To vals.Length - 1
                cm.Parameters.AddWithValue("@V" & k, vals(k))
            Next
            cm.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            If cn IsNot Nothing Then
                'データベースを閉じる
                cn.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Places every printed item of record no below top Y and returns the record's height. Item 0
    ''' sits at its configured offset from Y, and each later item starts at Y and drops below every
    ''' earlier item whose horizontal range overlaps its own. Example: Y 100, item 0 spans x 0 to 50
    ''' with height 30, and item 1 spans 40 to 70, so it starts at 130. With height 20 the record is
    ''' 50 high, and an item spanning 50 to 80 would start at 100.
    ''' </summary>
    Private Function GetBlockHeight(ByVal no As Integer, ByVal Y As Integer) As Integer
        Dim i As Integer
        Dim j As Integer
        Dim htok(obj_no - 1) As Boolean
        Dim xs As Integer
        Dim xe As Integer
        Dim xa As Integer
        Dim xb As Integer
        Dim the_h As Integer

        'No1の座標
        print_x(0) = clmx(sorted_cl(0)) / 25.4 * 100
        print_y(0) = clmy(sorted_cl(0)) / 25.4 * 100 + Y
        print_w(0) = clmw(sorted_cl(0)) / 25.4 * 100
        print_ho(0) = clmh(sorted_cl(0)) / 25.4 * 100
        ' An empty cell takes no space and adds no row to pdtt.
        If sdt.Rows(no).item(sorted_cl(0)).ToString = "" Then
            print_h(0) = 0
        Else
            ' The printed text is the column's clmkh text, then the value (or 同上 for a repeated
            ' code), then its clmkh2 text.
            If same_code = True And clmck3(sorted_cl(0)) = True Then
                print_h(0) = GetRectHeight(print_x(0), print_y(0), print_w(0), _
                    print_ho(0), print_ft(0), clmkh(sorted_cl(0)) & "同上" & _
                    clmkh2(sorted_cl(0)), clmck2(sorted_cl(0)))
            Else
                print_h(0) = GetRectHeight(print_x(0), print_y(0), print_w(0), _
                print_ho(0), print_ft(0), clmkh(sorted_cl(0)) & sdt.Rows(no).item(sorted_cl(0)) & _
                clmkh2(sorted_cl(0)), clmck2(sorted_cl(0)))
            End If
        End If

        For i = 1 To obj_no - 1
            print_x(i) = clmx(sorted_cl(i)) / 25.4 * 100
            print_w(i) = clmw(sorted_cl(i)) / 25.4 * 100
            print_ho(i) = clmh(sorted_cl(i)) / 25.4 * 100

            xs = print_x(i)
            xe = print_x(i) + print_w(i)
            '前の列とｘ座標が重なっているかどうかチェック
            For j = 0 To i - 1
                htok(j) = False
                xa = print_x(j)
                xb = print_x(j) + print_w(j)
                ' The four tests mark an overlap when either range has an end inside the other.
                ' Ranges are half-open, so edges that only touch, such as 0 to 50 and 50 to 80, do
                ' not overlap.
                If xs >= xa And xs < xb Then
                    htok(j) = True
                End If
                If xe > xa And xe <= xb Then
                    htok(j) = True
                End If
                If xa >= xs And xa < xe Then
                    htok(j) = True
                End If
                If xb > xs And xb <= xe Then
                    htok(j) = True
                End If
            Next
            ' Unlike item 0, later items ignore their configured y and only stack below
            ' overlapping items.
            print_y(i) = Y
            'ｙ座標を決める
            For j = 0 To i - 1
                If htok(j) = True Then
                    If print_y(i) < print_y(j) + print_h(j) Then
                        print_y(i) = print_y(j) + print_h(j)
                    End If
                End If
            Next
            If sdt.Rows(no).item(sorted_cl(i)).ToString = "" Then
                print_h(i) = 0
            Else
                If same_code = True And clmck3(sorted_cl(i)) = True Then
                    print_h(i) = GetRectHeight(print_x(i), print_y(i), print_w(i), _
                        print_ho(i), print_ft(i), clmkh(sorted_cl(i)) & "同上" & _
                        clmkh2(sorted_cl(i)), clmck2(sorted_cl(i)))
                Else
                    print_h(i) = GetRectHeight(print_x(i), print_y(i), print_w(i), _
                    print_ho(i), print_ft(i), clmkh(sorted_cl(i)) & sdt.Rows(no).item(sorted_cl(i)) & _
                    clmkh2(sorted_cl(i)), clmck2(sorted_cl(i)))
                End If
            End If
        Next
        ' The record height runs from Y down to the lowest item bottom.
        the_h = 0
        For i = 0 To obj_no - 1
            If the_h < print_y(i) + print_h(i) Then
                the_h = print_y(i) + print_h(i)
            End If
        Next
        GetBlockHeight = the_h - Y

    End Function
    ''' <summary>
    ''' Rebuilds pdt with the same 11 columns as pdtt. They have no type given, so they hold
    ''' strings, and the order matters because rows are copied by index.
    ''' </summary>
    Sub InitPdt()

        Dim Pdtcol(10) As String
        Dim j As Integer

        Pdtcol(0) = "P"
        Pdtcol(1) = "X"
        Pdtcol(2) = "Y"
        Pdtcol(3) = "W"
        Pdtcol(4) = "H"
        Pdtcol(5) = "FN"
        Pdtcol(6) = "FS"
        Pdtcol(7) = "FB"
        Pdtcol(8) = "FI"
        Pdtcol(9) = "FU"
        Pdtcol(10) = "S"
        pdt.clear()
        pdt.Columns.Clear()
        For j = 0 To Pdtcol.Length - 1
            pdt.Columns.Add(Pdtcol(j))
        Next
    End Sub
    ''' <summary>
    ''' Recreating the columns here, not only clearing rows, makes pdtt's column order match what
    ''' AddPdtt and CopyPrinData index.
    ''' </summary>
    Sub InitPdtt()
        'pdttの初期化
        Dim Pdtcol(10) As String
        Dim j As Integer

        Pdtcol(0) = "P"
        Pdtcol(1) = "X"
        Pdtcol(2) = "Y"
        Pdtcol(3) = "W"
        Pdtcol(4) = "H"
        Pdtcol(5) = "FN"
        Pdtcol(6) = "FS"
        Pdtcol(7) = "FB"
        Pdtcol(8) = "FI"
        Pdtcol(9) = "FU"
        Pdtcol(10) = "S"

        pdtt.clear()
        pdtt.Columns.Clear()
        For j = 0 To Pdtcol.Length - 1
            pdtt.Columns.Add(Pdtcol(j))
        Next
    End Sub

    ''' <summary>
    ''' Stores one positioned string as a row of text. Numbers become digits and Booleans become
    ''' True or False, and AddMdb later places those words into its SQL unchanged.
    ''' </summary>
    Private Sub AddPdtt(ByVal P As Integer, ByVal X As Integer, ByVal Y As Integer,
          ByVal W As Integer, ByVal H As Integer, ByVal FN As String, ByVal FS As Single, _
          ByVal FB As Boolean, ByVal FI As Boolean, ByVal FU As Boolean, ByVal S As String)

        Dim Newrow(10) As String

        Newrow(0) = P
        Newrow(1) = X
        Newrow(2) = Y
        Newrow(3) = W
        Newrow(4) = H
        Newrow(5) = FN
        Newrow(6) = FS
        Newrow(7) = FB
        Newrow(8) = FI
        Newrow(9) = FU
        Newrow(10) = S

        pdtt.Rows.Add(Newrow)

    End Sub
    ''' <summary>
    ''' Draws one drug page from pdt: every row whose P equals current_page, then the page number
    ''' and the header. It then advances current_page and asks for another page only if pdt has rows
    ''' for it. P is text, hence the quoted filter value.
    ''' </summary>
    Private Sub DrugPreviewPrintData(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim fs As Single
        Dim fn As String
        Dim fst As FontStyle
        Dim fo As Font
        Dim ps As String
        Dim gp() As DataRow
        Dim i As Integer
        Dim rect As RectangleF

        ps = "P = '" & current_page & "'"
        gp = pdt.Select(ps)

        For i = 0 To gp.Length - 1
            fst = FontStyle.Regular
            If gp(i).Item("FB") = True Then
                fst = fst + FontStyle.Bold
            End If
            If gp(i).Item("FI") = True Then
                fst = fst + FontStyle.Italic
            End If
            If gp(i).Item("FU") = True Then
                fst = fst + FontStyle.Underline
            End If

            If gp(i).Item("FN") = "" Then
                fn = "ＭＳ ゴシック"
            Else
                fn = gp(i).Item("FN")
            End If
            ' A stored size of 0 falls back to 9 points. Each row gets its own font, disposed
            ' after drawing.
            If gp(i).Item("FS") = 0 Then
                fs = 9
            Else
                fs = gp(i).Item("FS")
            End If
            fo = New Font(fn, fs, fst)
            ' W and H of 0 mark a wrapped line, drawn at its point. Other rows are fixed boxes,
            ' drawn clipped to their rectangle.
            If gp(i).Item("W") = 0 And gp(i).Item("H") = 0 Then
                e.Graphics.DrawString(gp(i).Item("S"), fo, Brushes.Black, _
                gp(i).Item("X"), gp(i).Item("Y"))
            Else
                rect.X = gp(i).Item("X")
                rect.Y = gp(i).Item("Y")
                rect.Width = gp(i).Item("W")
                rect.Height = gp(i).Item("H")
                e.Graphics.DrawString(gp(i).Item("S"), fo, Brushes.Black, rect)
            End If
            fo.Dispose()
        Next

        ' The page number text is page_str1, then the number, then page_str2. It is placed at
        ' page_x, page_y, converted from millimetres like the margins.
        e.Graphics.DrawString(page_str1 & current_page & page_str2, page_font, _
                    Brushes.Black, page_x / 25.4 * 100, page_y / 25.4 * 100)
        e.Graphics.DrawString(head_str1 & head_str2, head_font, _
                    Brushes.Black, head_x / 25.4 * 100, head_y / 25.4 * 100)
        current_page = current_page + 1

        ps = "P = '" & current_page & "'"
        gp = pdt.Select(ps)
        ' An empty next page ends the job, so pages after a page with no rows are not drawn.
        If gp.Length > 0 Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
        End If
    End Sub
    ''' <summary>
    ''' Draws one preview page of the first index listing straight from IndexTable. The column
    ''' headings go at the top margin, then one line per change in C2 with its C1, C2 and start
    ''' page, until the next line would cross the bottom margin. HasMorePages is never set here, so
    ''' the preview has a single page.
    ''' </summary>
    Private Sub IndexPreview1PrintData(ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        'インデックスプレビュー１印刷データ作成
        Dim fs As Single
        Dim fn As String
        Dim fst As FontStyle
        Dim fo(5) As Font
        Dim fo2(5) As Font
        Dim i As Integer
        Dim rect(5) As RectangleF
        Dim rh As Integer
        Dim sx As String
        Dim dt As DataTable
        Dim kcr As Integer
        Dim s As String

        'ページ見出しとの高さチェック
        rh = indh(2)
        For i = 3 To 4
            If rh < indh(i) Then
                rh = indh(i)
            End If
        Next
        rh = rh / 25.4 * 100
        For i = 0 To 4
            fst = FontStyle.Regular
            If indfb(i) = True Then
                fst = fst + FontStyle.Bold
            End If
            If indfi(i) = True Then
                fst = fst + FontStyle.Italic
            End If
            If indfu(i) = True Then
                fst = fst + FontStyle.Underline
            End If
            If indft(i) = "" Then
                fn = "ＭＳ ゴシック"
            Else
                fn = indft(i)
            End If
            If indfs(i) = 0 Then
                fs = 9
            Else
                fs = indfs(i)
            End If
            fo(i) = New Font(fn, fs, fst)
            ' fo2 is the same font with underline forced, used for every second line when index_ul
            ' is set.
            fst = fst Or FontStyle.Underline
            fo2(i) = New Font(fn, fs, fst)
        Next
        rect(2).X = indx(2) / 25.4 * 100
        rect(2).Y = page_tp / 25.4 * 100
        rect(2).Width = indw(2) / 25.4 * 100
        rect(2).Height = indh(2) / 25.4 * 100
        e.Graphics.DrawString(indkh(2) & indkh2(2), fo(2), Brushes.Black, rect(2))
        rect(3).X = indx(3) / 25.4 * 100
        rect(3).Y = page_tp / 25.4 * 100
        rect(3).Width = indw(3) / 25.4 * 100
        rect(3).Height = indh(3) / 25.4 * 100
        e.Graphics.DrawString(indkh(3) & indkh2(3), fo(3), Brushes.Black, rect(3))
        rect(4).X = indx(4) / 25.4 * 100
        rect(4).Y = page_tp / 25.4 * 100
        rect(4).Width = indw(4) / 25.4 * 100
        rect(4).Height = indh(4) / 25.4 * 100
        e.Graphics.DrawString(indkh(4) & indkh2(4), fo(4), Brushes.Black, rect(4))

        ' A failed read leaves dt empty, and only the headings, page number and fixed text are
        ' drawn.
        dt = New DataTable
        sx = "SELECT * FROM IndexTable"
        Try

            Using da As New OleDbDataAdapter(sx, ConString)
                da.Fill(dt)
            End Using

        Catch ex As Exception
            MsgBox(ex.ToString, , "エラー")
        End Try

        s = ""
        rect(2).Y = rect(2).Y + rh
        rect(3).Y = rect(3).Y + rh
        rect(4).Y = rect(4).Y + rh
        kcr = 0
        For i = 0 To dt.Rows.Count - 1
            '項目名が欠けてはいけないのでチェック
            If rect(2).Y + rh > page_bm / 25.4 * 100 Then
                Exit For
            End If
            ' Rows with the same C2 as the last printed one are skipped, so only the first row of
            ' each run shows. kcr counts printed lines for the alternating underline.
            If dt.Rows(i).Item("C2") <> s Then
                If kcr Mod 2 = 1 And index_ul Then
                    e.Graphics.DrawString(dt.Rows(i).Item("C1"), fo2(2), Brushes.Black, rect(2))
                    e.Graphics.DrawString(dt.Rows(i).Item("C2"), fo2(3), Brushes.Black, rect(3))
                    e.Graphics.DrawString(dt.Rows(i).Item("P") & "～", fo2(4), Brushes.Black, rect(4))
                Else
                    e.Graphics.DrawString(dt.Rows(i).Item("C1"), fo(2), Brushes.Black, rect(2))
                    e.Graphics.DrawString(dt.Rows(i).Item("C2"), fo(3), Brushes.Black, rect(3))
                    e.Graphics.DrawString(dt.Rows(i).Item("P") & "～", fo(4), Brushes.Black, rect(4))
                End If
                rect(2).Y = rect(2).Y + rh
                rect(3).Y = rect(3).Y + rh
                rect(4).Y = rect(4).Y + rh
                s = dt.Rows(i).Item("C2")
                kcr = kcr + 1
            End If

        Next
        ' Item 0 is the page number and item 1 a fixed text, both drawn at their own configured
        ' positions.
        e.Graphics.DrawString(indkh(0) & current_page & indkh2(0), fo(0), Brushes.Black, _
                    indx(0) / 25.4 * 100, indy(0) / 25.4 * 100)
        e.Graphics.DrawString(indkh(1) & indkh2(1), fo(1), Brushes.Black, _
                    indx(1) / 25.4 * 100, indy(1) / 25.4 * 100)
        current_page = current_page + 1

    End Sub

    ''' <summary>
    ''' Same scheme as IndexPreview1PrintData for the second listing: every IndexTable row ordered
    ''' by DNK, one line each with DN, AN, C1 and page. Headings come from items 6 to 9 and the
    ''' fixed text from item 5. No rows are skipped, so the underline alternates on the row index i.
    ''' </summary>
    Private Sub IndexPreview2PrintData(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim fs As Single
        Dim fn As String
        Dim fst As FontStyle
        Dim fo(10) As Font
        Dim fo2(10) As Font
        Dim i As Integer
        Dim rect(10) As RectangleF
        Dim rh As Integer
        Dim sx As String
        Dim dt As DataTable

        'インデックスプレビュー2印刷データ作成
        'ページ見出しとの高さチェック
        rh = indh(6)
        For i = 7 To 9
            If rh < indh(i) Then
                rh = indh(i)
            End If
        Next
        rh = rh / 25.4 * 100

        For i = 0 To 9
            fst = FontStyle.Regular
            If indfb(i) = True Then
                fst = fst + FontStyle.Bold
            End If
            If indfi(i) = True Then
                fst = fst + FontStyle.Italic
            End If
            If indfu(i) = True Then
                fst = fst + FontStyle.Underline
            End If
            If indft(i) = "" Then
                fn = "ＭＳ ゴシック"
            Else
                fn = indft(i)
            End If
            If indfs(i) = 0 Then
                fs = 9
            Else
                fs = indfs(i)
            End If
            fo(i) = New Font(fn, fs, fst)
            fst = fst Or FontStyle.Underline
            fo2(i) = New Font(fn, fs, fst)
        Next
        For i = 6 To 9
            rect(i).X = indx(i) / 25.4 * 100
            rect(i).Y = page_tp / 25.4 * 100
            rect(i).Width = indw(i) / 25.4 * 100
            rect(i).Height = indh(i) / 25.4 * 100
            e.Graphics.DrawString(indkh(i) & indkh2(i), fo(i), Brushes.Black, rect(i))
        Next

        dt = New DataTable
        ' Ordering by DNK gives the second listing its sequence, the same order Button13_Click
        ' uses.
        sx = "SELECT * FROM IndexTable ORDER BY DNK"
        Try

            Using da As New OleDbDataAdapter(sx, ConString)
                da.Fill(dt)
            End Using

        Catch ex As Exception
            MsgBox(ex.ToString, , "エラー")
        End Try

        rect(6).Y = rect(6).Y + rh
        rect(7).Y = rect(7).Y + rh
        rect(8).Y = rect(8).Y + rh
        rect(9).Y = rect(9).Y + rh
        For i = 0 To dt.Rows.Count - 1
            '項目名が欠けてはいけないのでチェック
            If rect(6).Y + rh > page_bm / 25.4 * 100 Then
                Exit For
            End If

            If i Mod 2 = 1 And index_ul Then
                e.Graphics.DrawString(dt.Rows(i).Item("DN"), fo2(6), Brushes.Black, rect(6))
                e.Graphics.DrawString(dt.Rows(i).Item("AN"), fo2(7), Brushes.Black, rect(7))
                e.Graphics.DrawString(dt.Rows(i).Item("C1"), fo2(8), Brushes.Black, rect(8))
                e.Graphics.DrawString(dt.Rows(i).Item("P"), fo2(9), Brushes.Black, rect(9))
            Else
                e.Graphics.DrawString(dt.Rows(i).Item("DN"), fo(6), Brushes.Black, rect(6))
                e.Graphics.DrawString(dt.Rows(i).Item("AN"), fo(7), Brushes.Black, rect(7))
                e.Graphics.DrawString(dt.Rows(i).Item("C1"), fo(8), Brushes.Black, rect(8))
                e.Graphics.DrawString(dt.Rows(i).Item("P"), fo(9), Brushes.Black, rect(9))
            End If
            rect(6).Y = rect(6).Y + rh
            rect(7).Y = rect(7).Y + rh
            rect(8).Y = rect(8).Y + rh
            rect(9).Y = rect(9).Y + rh
        Next
        e.Graphics.DrawString(indkh(0) & current_page & indkh2(0), fo(0), Brushes.Black, _
               indx(0) / 25.4 * 100, indy(0) / 25.4 * 100)
        e.Graphics.DrawString(indkh(5) & indkh2(5), fo(5), Brushes.Black, _
                    indx(5) / 25.4 * 100, indy(5) / 25.4 * 100)
        current_page = current_page + 1

    End Sub

    ''' <summary>
    ''' Preview of the third listing: only rows with a non-empty AN, ordered by ANK, showing AN, DN,
    ''' C1 and page. Headings come from items 11 to 14 and the fixed text from item 10.
    ''' </summary>
    Private Sub IndexPreview3PrintData(ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        Dim fs As Single
        Dim fn As String
        Dim fst As FontStyle
        Dim fo(15) As Font
        Dim fo2(15) As Font
        Dim i As Integer
        Dim rect(15) As RectangleF
        Dim rh As Integer
        Dim sx As String
        Dim dt As DataTable

        'インデックスプレビュー3印刷データ作成
        'ページ見出しとの高さチェック
        rh = indh(11)
        For i = 12 To 14
            If rh < indh(i) Then
                rh = indh(i)
            End If
        Next
        rh = rh / 25.4 * 100

        For i = 0 To 14
            fst = FontStyle.Regular
            If indfb(i) = True Then
                fst = fst + FontStyle.Bold
            End If
            If indfi(i) = True Then
                fst = fst + FontStyle.Italic
            End If
            If indfu(i) = True Then
                fst = fst + FontStyle.Underline
            End If
            If indft(i) = "" Then
                fn = "ＭＳ ゴシック"
            Else
                fn = indft(i)
            End If
            If indfs(i) = 0 Then
                fs = 9
            Else
                fs = indfs(i)
            End If
            fo(i) = New Font(fn, fs, fst)
            fst = fst Or FontStyle.Underline
            fo2(i) = New Font(fn, fs, fst)
        Next
        For i = 11 To 14
            rect(i).X = indx(i) / 25.4 * 100
            rect(i).Y = page_tp / 25.4 * 100
            rect(i).Width = indw(i) / 25.4 * 100
            rect(i).Height = indh(i) / 25.4 * 100
            e.Graphics.DrawString(indkh(i) & indkh2(i), fo(i), Brushes.Black, rect(i))
        Next

        dt = New DataTable
        sx = "SELECT * FROM IndexTable WHERE AN <> '' ORDER BY ANK"
        Try

            Using da As New OleDbDataAdapter(sx, ConString)
                da.Fill(dt)
            End Using

        Catch ex As Exception
            MsgBox(ex.ToString, , "エラー")
        End Try
        '■デバッグコード
        DataGridView1.DataSource = dt

        rect(11).Y = rect(11).Y + rh
        rect(12).Y = rect(12).Y + rh
        rect(13).Y = rect(13).Y + rh
        rect(14).Y = rect(14).Y + rh
        For i = 0 To dt.Rows.Count - 1
            '項目名が欠けてはいけないのでチェック
            If rect(11).Y + rh > page_bm / 25.4 * 100 Then
                Exit For
            End If

            If i Mod 2 = 1 And index_ul Then
                e.Graphics.DrawString(dt.Rows(i).Item("AN"), fo2(11), Brushes.Black, rect(11))
                e.Graphics.DrawString(dt.Rows(i).Item("DN"), fo2(12), Brushes.Black, rect(12))
                e.Graphics.DrawString(dt.Rows(i).Item("C1"), fo2(13), Brushes.Black, rect(13))
                e.Graphics.DrawString(dt.Rows(i).Item("P"), fo2(14), Brushes.Black, rect(14))
            Else
                e.Graphics.DrawString(dt.Rows(i).Item("AN"), fo(11), Brushes.Black, rect(11))
                e.Graphics.DrawString(dt.Rows(i).Item("DN"), fo(12), Brushes.Black, rect(12))
                e.Graphics.DrawString(dt.Rows(i).Item("C1"), fo(13), Brushes.Black, rect(13))
                e.Graphics.DrawString(dt.Rows(i).Item("P"), fo(14), Brushes.Black, rect(14))
            End If
            rect(11).Y = rect(11).Y + rh
            rect(12).Y = rect(12).Y + rh
            rect(13).Y = rect(13).Y + rh
            rect(14).Y = rect(14).Y + rh

        Next
        e.Graphics.DrawString(indkh(0) & current_page & indkh2(0), fo(0), Brushes.Black, _
               indx(0) / 25.4 * 100, indy(0) / 25.4 * 100)
        e.Graphics.DrawString(indkh(10) & indkh2(10), fo(10), Brushes.Black, _
                    indx(10) / 25.4 * 100, indy(10) / 25.4 * 100)
        current_page = current_page + 1

    End Sub

    ''' <summary>
    ''' Loads all IndexTable rows into a local table. A failure shows a message.
    ''' </summary>
    Private Sub MDB_Kensaku(ByVal sstr As String)
        Dim dt As DataTable
        Dim sx As String
        '検索関連-MDB表示

        dt = New DataTable
        sx = "SELECT * FROM IndexTable"
        Try

            Using da As New OleDbDataAdapter(sx, ConString)
                da.Fill(dt)
            End Using

        Catch ex As Exception
            MsgBox(ex.ToString, , "エラー")
        End Try

    End Sub

    ''' <summary>
    ''' Loads a layout settings file. The database is switched to the .mdb file named like it
    ''' (layout.txt pairs with layout.mdb) before the file is read, so the switch happens even if
    ''' reading fails.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) _
    Handles Button9.Click

        'セッティングファイル選択

        If OpenFileDialog1.ShowDialog() = _
        Windows.Forms.DialogResult.OK Then
            'Windows.Forms.DialogResult.OKとは、
            'ユーザーの応答が、[OK]をクリックしたことを表す
            If (File.Exists(OpenFileDialog1.FileName)) Then
                '読み込みファイルに情報をセットする
                set_file_name = OpenFileDialog1.FileName
                mdb_file_name = OpenFileDialog1.FileName.Substring(0, OpenFileDialog1.FileName.LastIndexOf(".")) + ".mdb"
                ConString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & mdb_file_name

                '指定されたファイル名のファイルが存在する場合の処理 
                Dim st As String
                Dim no As Integer
                Dim i As Integer
                Dim sr As New IO.StreamReader(OpenFileDialog1.FileName)
                Try
                    st = sr.ReadLine()
                    ' Only a file whose first line is DrugBookMaker is read. The rest must follow
                    ' exactly the line order Button8_Click writes, because each value is taken
                    ' from the next line.
                    If st = "DrugBookMaker" Then

                        st = sr.ReadLine()
                        If IsNumeric(st) Then
                            no = Convert.ToInt32(st)
                            ' The per-column arrays are sized to the stored count, and each column
                            ' takes 15 lines.
                            ReDimLayoutSetting(no)
                            For i = 0 To no - 1
                                clmnm(i) = sr.ReadLine()
                                clmck1(i) = Convert.ToBoolean(sr.ReadLine())
                                clmck2(i) = Convert.ToBoolean(sr.ReadLine())
                                clmck3(i) = Convert.ToBoolean(sr.ReadLine())
                                clmx(i) = Convert.ToInt32(sr.ReadLine())
                                clmy(i) = Convert.ToInt32(sr.ReadLine())
                                clmw(i) = Convert.ToInt32(sr.ReadLine())
                                clmh(i) = Convert.ToInt32(sr.ReadLine())
                                clmft(i) = sr.ReadLine()
                                clmfs(i) = Convert.ToInt32(sr.ReadLine())
                                clmfb(i) = Convert.ToBoolean(sr.ReadLine())
                                clmfi(i) = Convert.ToBoolean(sr.ReadLine())
                                clmfu(i) = Convert.ToBoolean(sr.ReadLine())
                                clmkh(i) = sr.ReadLine()
                                clmkh2(i) = sr.ReadLine()
                            Next

                        End If
                        page_ck1 = Convert.ToBoolean(sr.ReadLine())
                        page_ck2 = Convert.ToBoolean(sr.ReadLine())
                        page_x = Convert.ToInt32(sr.ReadLine())
                        page_y = Convert.ToInt32(sr.ReadLine())
                        page_w = Convert.ToInt32(sr.ReadLine())
                        page_h = Convert.ToInt32(sr.ReadLine())
                        page_fn = sr.ReadLine()
                        page_fs = Convert.ToSingle(sr.ReadLine())
                        page_fb = Convert.ToBoolean(sr.ReadLine())
                        page_fi = Convert.ToBoolean(sr.ReadLine())
                        page_fu = Convert.ToBoolean(sr.ReadLine())
                        page_str1 = sr.ReadLine()
                        page_str2 = sr.ReadLine()

                        head_ck1 = Convert.ToBoolean(sr.ReadLine())
                        head_ck2 = Convert.ToBoolean(sr.ReadLine())
                        head_x = Convert.ToInt32(sr.ReadLine())
                        head_y = Convert.ToInt32(sr.ReadLine())
                        head_w = Convert.ToInt32(sr.ReadLine())
                        head_h = Convert.ToInt32(sr.ReadLine())
                        head_fn = sr.ReadLine()
                        head_fs = Convert.ToSingle(sr.ReadLine())
                        head_fb = Convert.ToBoolean(sr.ReadLine())
                        head_fi = Convert.ToBoolean(sr.ReadLine())
                        head_fu = Convert.ToBoolean(sr.ReadLine())
                        head_str1 = sr.ReadLine()
                        head_str2 = sr.ReadLine()

                        page_tp = Convert.ToInt32(sr.ReadLine())
                        page_bm = Convert.ToInt32(sr.ReadLine())
                        code_clm = Convert.ToInt32(sr.ReadLine())
                        name_clm = Convert.ToInt32(sr.ReadLine())
                        category1_clm = Convert.ToInt32(sr.ReadLine())
                        category2_clm = Convert.ToInt32(sr.ReadLine())
                        advance_clm = Convert.ToInt32(sr.ReadLine())
                        namek_clm = Convert.ToInt32(sr.ReadLine())
                        advancek_clm = Convert.ToInt32(sr.ReadLine())

                        nagashikomi = sr.ReadLine()

                        print_yakuzai = Convert.ToBoolean(sr.ReadLine())
                        print_all = Convert.ToBoolean(sr.ReadLine())
                        print_start = Convert.ToInt32(sr.ReadLine())
                        print_end = Convert.ToInt32(sr.ReadLine())
                        print_paper_size = sr.ReadLine()
                        print_houhou = sr.ReadLine()
                        print_asc = Convert.ToBoolean(sr.ReadLine())
                        print_page_shift1 = Convert.ToInt32(sr.ReadLine())
                        print_page_shift2 = Convert.ToInt32(sr.ReadLine())

                        csv_file_name = sr.ReadLine()
                        first_line_is_name = Convert.ToBoolean(sr.ReadLine())
                        kugiri_kigou = sr.ReadLine()

                        index_ul = Convert.ToBoolean(sr.ReadLine())

                        ' Each index item takes 12 lines, for as many items as serstr holds.
                        For i = 0 To serstr.Length - 1
                            indck1(i) = Convert.ToBoolean(sr.ReadLine())
                            indx(i) = Convert.ToInt32(sr.ReadLine())
                            indy(i) = Convert.ToInt32(sr.ReadLine())
                            indw(i) = Convert.ToInt32(sr.ReadLine())
                            indh(i) = Convert.ToInt32(sr.ReadLine())
                            indft(i) = sr.ReadLine()
                            indfs(i) = sr.ReadLine()
                            indfb(i) = sr.ReadLine()
                            indfi(i) = sr.ReadLine()
                            indfu(i) = sr.ReadLine()
                            indkh(i) = sr.ReadLine()
                            indkh2(i) = sr.ReadLine()
                        Next
                        ' Pushes the loaded read options back into the controls, whose change
                        ' handlers store them again.
                        CheckBox1.Checked = first_line_is_name
                        TextBox1.Text = csv_file_name
                        ComboBox1.Text = kugiri_kigou
                    End If

                Catch ex As Exception
                    ' A value that cannot be converted stops reading at that line with a message.
                    ' Values read before it stay set.
                    MsgBox(ex.ToString)
                End Try
                'ファイルを閉じる
                sr.Close()

            End If
        End If

    End Sub

    ''' <summary>
    ''' Writes the layout settings in the fixed line order that Button9_Click reads back.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) _
    Handles Button8.Click

        'レイアウト保存
        '拡張子無しで保存したときに
        '.txtが自動的に付加される
        SaveFileDialog1.AddExtension = True
        SaveFileDialog1.DefaultExt = "txt"
        SaveFileDialog1.Filter = _
            "テキストファイル(txt)|*.txt|全てのファイル|*.*"
        SaveFileDialog1.FileName = set_file_name

        If SaveFileDialog1.ShowDialog() = _
            Windows.Forms.DialogResult.OK Then
            Dim myFileName As String
            Dim i As Integer
            Dim no As String
            Dim myWriter As System.IO.StreamWriter

            ' Saving under a new name gives the database a matching name. The current .mdb is
            ' copied to the new name, replacing any file already there, and later runs use the
            ' copy.
            If SaveFileDialog1.FileName <> set_file_name Then
                myFileName = SaveFileDialog1.FileName.Substring(0, SaveFileDialog1.FileName.LastIndexOf(".")) + ".mdb"
                ' A name whose .mdb is the current database keeps that file as it is.
                If (File.Exists(mdb_file_name)) And myFileName <> mdb_file_name Then
                    If (File.Exists(myFileName)) Then
                        File.Delete(myFileName)
                    End If
                    ' File.Copy does not overwrite an existing file, hence the delete before it.
                    File.Copy(mdb_file_name, myFileName)
                End If
                set_file_name = SaveFileDialog1.FileName
                mdb_file_name = myFileName
                ConString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & myFileName
            End If
            ' False opens the file for overwriting rather than appending.
            myWriter = My.Computer.FileSystem.OpenTextFileWriter( _
            SaveFileDialog1.FileName, False)
            Try
                myWriter.WriteLine("DrugBookMaker")
                ' The column count comes first, so the reader can size its arrays before the 15
                ' lines of each column.
                no = clmnm.Length
                myWriter.WriteLine(no)
                For i = 0 To clmnm.Length - 1
                    myWriter.WriteLine(clmnm(i))
                    myWriter.WriteLine(clmck1(i).ToString)
                    myWriter.WriteLine(clmck2(i).ToString)
                    myWriter.WriteLine(clmck3(i).ToString)
                    myWriter.WriteLine(clmx(i).ToString)
                    myWriter.WriteLine(clmy(i).ToString)
                    myWriter.WriteLine(clmw(i).ToString)
                    myWriter.WriteLine(clmh(i).ToString)
                    myWriter.WriteLine(clmft(i))
                    myWriter.WriteLine(clmfs(i).ToString)
                    myWriter.WriteLine(clmfb(i).ToString)
                    myWriter.WriteLine(clmfi(i).ToString)
                    myWriter.WriteLine(clmfu(i).ToString)
                    myWriter.WriteLine(clmkh(i))
                    myWriter.WriteLine(clmkh2(i))
                Next
                myWriter.WriteLine(page_ck1.ToString)
                myWriter.WriteLine(page_ck2.ToString)
                myWriter.WriteLine(page_x.ToString)
                myWriter.WriteLine(page_y.ToString)
                myWriter.WriteLine(page_w.ToString)
                myWriter.WriteLine(page_h.ToString)
                myWriter.WriteLine(page_fn)
                myWriter.WriteLine(page_fs.ToString)
                myWriter.WriteLine(page_fb.ToString)
                myWriter.WriteLine(page_fi.ToString)
                myWriter.WriteLine(page_fu.ToString)
                myWriter.WriteLine(page_str1)
                myWriter.WriteLine(page_str2)

                myWriter.WriteLine(head_ck1.ToString)
                myWriter.WriteLine(head_ck2.ToString)
                myWriter.WriteLine(head_x.ToString)
                myWriter.WriteLine(head_y.ToString)
                myWriter.WriteLine(head_w.ToString)
                myWriter.WriteLine(head_h.ToString)
                myWriter.WriteLine(head_fn)
                myWriter.WriteLine(head_fs.ToString)
                myWriter.WriteLine(head_fb.ToString)
                myWriter.WriteLine(head_fi.ToString)
                myWriter.WriteLine(head_fu.ToString)
                myWriter.WriteLine(head_str1)
                myWriter.WriteLine(head_str2)

                myWriter.WriteLine(page_tp.ToString)
                myWriter.WriteLine(page_bm.ToString)
                myWriter.WriteLine(code_clm.ToString)
                myWriter.WriteLine(name_clm.ToString)
                myWriter.WriteLine(category1_clm.ToString)
                myWriter.WriteLine(category2_clm.ToString)
                myWriter.WriteLine(advance_clm.ToString)
                myWriter.WriteLine(namek_clm.ToString)
                myWriter.WriteLine(advancek_clm.ToString)
                myWriter.WriteLine(nagashikomi)
                myWriter.WriteLine(print_yakuzai.ToString)
                myWriter.WriteLine(print_all.ToString)
                myWriter.WriteLine(print_start.ToString)
                myWriter.WriteLine(print_end.ToString)
                myWriter.WriteLine(print_paper_size)
                myWriter.WriteLine(print_houhou)
                myWriter.WriteLine(print_asc.ToString)
                myWriter.WriteLine(print_page_shift1.ToString)
                myWriter.WriteLine(print_page_shift2.ToString)
                myWriter.WriteLine(csv_file_name)
                myWriter.WriteLine(first_line_is_name.ToString)
                myWriter.WriteLine(kugiri_kigou)
                myWriter.WriteLine(index_ul.ToString)

                For i = 0 To serstr.Length - 1
                    myWriter.WriteLine(indck1(i).ToString)
                    myWriter.WriteLine(indx(i).ToString)
                    myWriter.WriteLine(indy(i).ToString)
                    myWriter.WriteLine(indw(i).ToString)
                    myWriter.WriteLine(indh(i).ToString)
                    myWriter.WriteLine(indft(i))
                    myWriter.WriteLine(indfs(i).ToString)
                    myWriter.WriteLine(indfb(i).ToString)
                    myWriter.WriteLine(indfi(i).ToString)
                    myWriter.WriteLine(indfu(i).ToString)
                    myWriter.WriteLine(indkh(i))
                    myWriter.WriteLine(indkh2(i))
                Next
            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try

            myWriter.Close()
        End If
    End Sub

    ''' <summary>
    ''' Previews the first index listing. Nothing is computed here; the drawing reads IndexTable
    ''' directly, so Button5_Click must have filled it first.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) _
    Handles Button10.Click
        'インデックスプレビュー１印刷関連設定 
        PrePrint()
        'インデックス印刷関連設定
        select_print_data = "I1"

        PrintPreviewDialog1.ShowDialog()

    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) _
    Handles Button11.Click
        'インデックスプレビュー２印刷関連設定 
        PrePrint()
        select_print_data = "I2"
        PrintPreviewDialog1.ShowDialog()

    End Sub


    Private Sub Button12_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) _
    Handles Button12.Click
        'インデックスプレビュー３印刷関連設定 
        PrePrint()
        select_print_data = "I3"
        PrintPreviewDialog1.ShowDialog()

    End Sub

    ''' <summary>
    ''' Turns IndexTable into three paged index listings in IndexPrintTable, one after another. Each
    ''' listing starts on a new page and repeats its headings, page number and fixed text at the top
    ''' of every page. Positions stay in setting units (curp, rh, page_tp, page_bm) and are
    ''' converted only when IndexPrint2MDB writes them.
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        'インデックス計算
        Dim cn As New OleDbConnection
        Dim cm As New OleDbCommand
        Dim it As DataTable
        Dim utok As Boolean
        Dim i As Integer
        Dim kcr As Integer
        Dim rh As Integer
        Dim sx As String
        Dim s As String
        Dim curp As Integer

        '印刷用データベースをクリア

        Try
            cn.ConnectionString = ConString
            cm.Connection = cn
            cn.Open()

            ' Only IndexPrintTable is emptied. IndexTable is the input and is left as it is.
            cm.CommandText = "DELETE FROM IndexPrintTable"
            cm.ExecuteNonQuery()


        Catch ex As Exception
            MsgBox(ex.ToString, , "エラー")
        Finally
            If cn IsNot Nothing Then
                'データベースを閉じる
                cn.Close()
            End If
        End Try
        ToolStripStatusLabel1.Text = "計算中"
        tyuudan = False
        SetButtonEnabled(False)

        'インデックスプレビュー１印刷データ作成
        'ページ見出しとの高さチェック
        rh = indh(2)
        For i = 3 To 4
            If rh < indh(i) Then
                rh = indh(i)
            End If
        Next
        it = New DataTable
        sx = "SELECT * FROM IndexTable"

        Try

            Using da As New OleDbDataAdapter(sx, ConString)
                da.Fill(it)
            End Using

        Catch ex As Exception
            MsgBox(ex.ToString, , "エラー")
        End Try

        s = ""
        ' curp starts at the top margin, which the heading test below reads as a fresh page.
        curp = page_tp
        current_page = 1
        kcr = 0

        For i = 0 To it.Rows.Count - 1
            If tyuudan = True Then
                Exit For
            End If
            ToolStripStatusLabel2.Text = "1-" & i

            Application.DoEvents()

            ' As in the preview, only rows whose C2 differs from the previous row produce a line.
            If it.Rows(i).Item("C2") <> s Then
                '見出しが必要ならば
                If curp = page_tp Then
                    IndexPrint2MDB(2, indkh(2) & indkh2(2), curp, current_page, False)
                    IndexPrint2MDB(3, indkh(3) & indkh2(3), curp, current_page, False)
                    IndexPrint2MDB(4, indkh(4) & indkh2(4), curp, current_page, False)
                    IndexPrint2MDB(0, indkh(0) & current_page & indkh2(0), curp, current_page, False)
                    IndexPrint2MDB(1, indkh(1) & indkh2(1), curp, current_page, False)
                    curp = curp + rh

                End If
                ' index_ul underlines every second line. kcr is set to -1 at a page break, so
                ' after the increment below each page starts at 0 with a plain line.
                If index_ul = True And kcr Mod 2 = 1 Then
                    utok = True
                Else
                    utok = False
                End If
                IndexPrint2MDB(2, it.Rows(i).Item("C1"), curp, current_page, utok)
                IndexPrint2MDB(3, it.Rows(i).Item("C2"), curp, current_page, utok)
                IndexPrint2MDB(4, it.Rows(i).Item("P") & "～", curp, current_page, utok)
                curp = curp + rh
                '項目名が欠けてはいけないのでチェック
                If curp + rh > page_bm Then
                    curp = page_tp
                    current_page = current_page + 1
                    kcr = -1
                End If
                s = it.Rows(i).Item("C2")
                kcr = kcr + 1
            End If


        Next

        rh = indh(6)
        For i = 7 To 9
            If rh < indh(i) Then
                rh = indh(i)
            End If
        Next

        sx = "SELECT * FROM IndexTable ORDER BY DNK"
        it.Clear()
        Try

            Using da As New OleDbDataAdapter(sx, ConString)
                da.Fill(it)
            End Using

        Catch ex As Exception
            MsgBox(ex.ToString, , "エラー")
        End Try

        ' The second listing starts on the page after the one in use.
        current_page = current_page + 1
        curp = page_tp
        kcr = 0
        For i = 0 To it.Rows.Count - 1
            If tyuudan = True Then
                Exit For
            End If
            ToolStripStatusLabel2.Text = "2-" & i
            Application.DoEvents()

            If curp = page_tp Then
                IndexPrint2MDB(6, indkh(6) & indkh2(6), curp, current_page, False)
                IndexPrint2MDB(7, indkh(7) & indkh2(7), curp, current_page, False)
                IndexPrint2MDB(8, indkh(8) & indkh2(8), curp, current_page, False)
                IndexPrint2MDB(9, indkh(9) & indkh2(9), curp, current_page, False)
                IndexPrint2MDB(0, indkh(0) & current_page & indkh2(0), curp, current_page, False)
                IndexPrint2MDB(5, indkh(5) & indkh2(5), curp, current_page, False)
                curp = curp + rh
            End If
            If index_ul = True And kcr Mod 2 = 1 Then
                utok = True
            Else
                utok = False
            End If
            IndexPrint2MDB(6, it.Rows(i).Item("DN"), curp, current_page, utok)
            IndexPrint2MDB(7, it.Rows(i).Item("AN"), curp, current_page, utok)
            IndexPrint2MDB(8, it.Rows(i).Item("C1"), curp, current_page, utok)
            IndexPrint2MDB(9, it.Rows(i).Item("P"), curp, current_page, utok)
            curp = curp + rh
            '項目名が欠けてはいけないのでチェック
            If curp + rh > page_bm Then
                curp = page_tp
                current_page = current_page + 1
                kcr = -1
            End If
            kcr = kcr + 1
        Next

        rh = indh(11)
        For i = 12 To 14
            If rh < indh(i) Then
                rh = indh(i)
            End If
        Next

        it.Clear()
        ' Rows with an empty AN are left out of the third listing.
        sx = "SELECT * FROM IndexTable WHERE AN <> '' ORDER BY ANK"
        Try

            Using da As New OleDbDataAdapter(sx, ConString)
                da.Fill(it)
            End Using

        Catch ex As Exception
            MsgBox(ex.ToString, , "エラー")
        End Try

        current_page = current_page + 1
        curp = page_tp
        kcr = 0
        For i = 0 To it.Rows.Count - 1
            If tyuudan = True Then
                Exit For
            End If
            ToolStripStatusLabel2.Text = "3-" & i
            Application.DoEvents()
            If curp = page_tp Then
                IndexPrint2MDB(11, indkh(11) & indkh2(11), curp, current_page, False)
                IndexPrint2MDB(12, indkh(12) & indkh2(12), curp, current_page, False)
                IndexPrint2MDB(13, indkh(13) & indkh2(13), curp, current_page, False)
                IndexPrint2MDB(14, indkh(14) & indkh2(14), curp, current_page, False)
                IndexPrint2MDB(0, indkh(0) & current_page & indkh2(0), curp, current_page, False)
                IndexPrint2MDB(10, indkh(10) & indkh2(10), curp, current_page, False)
                curp = curp + rh
            End If
            If index_ul = True And kcr Mod 2 = 1 Then
                utok = True
            Else
                utok = False
            End If
            IndexPrint2MDB(11, it.Rows(i).Item("AN"), curp, current_page, utok)
            IndexPrint2MDB(12, it.Rows(i).Item("DN"), curp, current_page, utok)
            IndexPrint2MDB(13, it.Rows(i).Item("C1"), curp, current_page, utok)
            IndexPrint2MDB(14, it.Rows(i).Item("P"), curp, current_page, utok)
            curp = curp + rh
            '項目名が欠けてはいけないのでチェック
            If curp + rh > page_bm Then
                curp = page_tp
                current_page = current_page + 1
                kcr = -1
            End If
            kcr = kcr + 1
        Next

        ToolStripStatusLabel1.Text = "終了"
        SetButtonEnabled(True)
    End Sub
    ''' <summary>
    ''' Inserts one index string into IndexPrintTable using item i's box, font and flags, with y as
    ''' its top. Positions are converted to hundredths of an inch and cut to whole numbers by Int;
    ''' for example, indx 25.4 gives X 100. Items 0, 1, 5 and 10 keep their own configured y, so the
    ''' page number and fixed texts sit in the same place on every page.
    ''' </summary>
    Private Sub IndexPrint2MDB(ByVal i As Integer, ByVal s As String, ByVal y As Integer, ByVal p As Integer, ByVal ffu As Boolean)
        Dim ss As String
        Dim cn As OleDbConnection
        Dim cm As OleDbCommand
        ss = "INSERT INTO IndexPrintTable(P, X, Y, W, H, FN, FS, FB, FI, FU, S)" & _
                       " VALUES("
        ss = ss & p & ", "
        ss = ss & Int(indx(i) / 25.4 * 100) & ", "
        If i = 0 Or i = 1 Or i = 5 Or i = 10 Then
            ss = ss & Int(indy(i) / 25.4 * 100) & ", "
        Else
            ss = ss & Int(y / 25.4 * 100) & ", "
        End If
        ss = ss & Int(indw(i) / 25.4 * 100) & ", "
        ss = ss & Int(indh(i) / 25.4 * 100) & ", "

        ss = String.Concat(ss, "?, ")
        ' Size and style flags go into the SQL as text, where a Boolean's ToString gives True or
        ' False. ffu forces the underline flag for alternating lines.
        ss = String.Concat(ss, indfs(i).ToString, ", ")
        ss = String.Concat(ss, indfb(i).ToString, ", ")
        ss = String.Concat(ss, indfi(i).ToString, ", ")
        If ffu = True Then
            ss = String.Concat(ss, True.ToString, ", ")
        Else
            ss = String.Concat(ss, indfu(i).ToString, ", ")
        End If

        ss = String.Concat(ss, "?)")

        cn = New OleDbConnection
        cm = New OleDbCommand
        Try
            cn.ConnectionString = ConString
            cm.Connection = cn
            cn.Open()

            cm.CommandText = ss
            ' The font name and the text fill the two ? markers in order. Appending an empty
            ' string turns Nothing into an empty value.
            cm.Parameters.AddWithValue("@FN", indft(i) & "")
            cm.Parameters.AddWithValue("@S", s & "")
            cm.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            If cn IsNot Nothing Then
                'データベースを閉じる
                cn.Close()
            End If
        End Try
    End Sub


    Private Sub Button14_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) _
    Handles Button14.Click
        ' Only raises the stop flag. The running loop notices it at its next check after DoEvents.
        tyuudan = True
    End Sub
    Private Sub PrintDocument2_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument2.PrintPage
        ' Called once per page. The chosen routine sets HasMorePages itself or leaves it false.
        If select_print_data = "DR" Then
            DrugPreviewPrintData(e)
        ElseIf select_print_data = "I1" Then
            IndexPreview1PrintData(e)
        ElseIf select_print_data = "I2" Then
            IndexPreview2PrintData(e)
        ElseIf select_print_data = "I3" Then
            IndexPreview3PrintData(e)

        End If
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        ' These three handlers keep the read options in the settings values that Button8_Click
        ' saves.
        csv_file_name = TextBox1.Text
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        first_line_is_name = CheckBox1.Checked
    End Sub

    Private Sub ComboBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.TextChanged
        kugiri_kigou = ComboBox1.Text
    End Sub
End Class
