Imports System.Drawing.Printing
Imports System.IO
Imports System.Reflection
Imports System.Text
Imports Mono.Data.Sqlite

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the forms as a user does: files of the test's own in a temporary folder, dialogs
''' answered from a timer while ShowDialog waits.
''' </summary>
Module TestHelpers
    Public ReadOnly Sjis As Encoding = Encoding.GetEncoding("shift_jis")
    Public ReadOnly HeaderLine As String() = {"YJコード", "販売名", "販売名ヨミ", "一般名", "第三薬効分類", "第四薬効分類", _
        "規格単位", "薬価", "投与経路", "剤形", "規制区分", "先発後発", "禁忌", "効能", "併用注意", "副作用", "先発", "先発ヨミ"}

    Function NewFolder() As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "dbm" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Return dir
    End Function

    ''' <summary>
    ''' n drug records in the default 18 columns; records 2k and 2k+1 share their code's first 8
    ''' characters, and odd records name a brand-name drug.
    ''' </summary>
    Function Drugs(ByVal n As Integer) As List(Of String())
        Dim rows As New List(Of String())
        For i As Integer = 0 To n - 1
            rows.Add(New String() {String.Format("{0:00000000}F{1}", 11000000 + i \ 2, i Mod 2), "薬剤" & i, "ヤク" & (n - i), _
                "一般名" & i \ 2, "分類" & i \ 6, "小分類" & i \ 3, "10mg", "5.6", "内", "錠", "", "", _
                "過敏症の既往歴のある患者", "高血圧症", "", "", If(i Mod 2 = 1, "先発" & i, ""), If(i Mod 2 = 1, "セン" & i, "")})
        Next
        Return rows
    End Function

    Function WriteList(ByVal dir As String, ByVal delimiter As String, ByVal rows As IEnumerable(Of String())) As String
        Dim file As String = Path.Combine(dir, "drugs.txt")
        Dim lines As New List(Of String)
        For Each r As String() In rows
            lines.Add(String.Join(delimiter, r))
        Next
        IO.File.WriteAllLines(file, lines.ToArray(), Sjis)
        Return file
    End Function

    ''' <summary>
    ''' Opens MainForm with no database chosen yet and reads the file, as 読み込み does.
    ''' </summary>
    Function OpenMain(ByVal file As String, Optional ByVal tab As Boolean = False, Optional ByVal header As Boolean = True) As MainForm
        ConString = ""
        mdb_file_name = ""
        set_file_name = ""
        Dim f As New MainForm
        f.Show()
        f.ComboBox1.Text = If(tab, "タブ", "カンマ")
        f.CheckBox1.Checked = header
        f.TextBox1.Text = file
        If file <> "" Then f.Button1.PerformClick()
        Return f
    End Function

    Function OpenMain(ByVal dir As String, ByVal rows As IEnumerable(Of String())) As MainForm
        Dim all As New List(Of String()) From {HeaderLine}
        all.AddRange(rows)
        Return OpenMain(WriteList(dir, ",", all))
    End Function

    ''' <summary>
    ''' Runs act on the first open form that match accepts, from a timer, so that a click that
    ''' shows a modal dialog can be answered.
    ''' </summary>
    Sub Answer(ByVal match As Func(Of Form, Boolean), ByVal act As Action(Of Form))
        Dim t As New Timer With {.Interval = 100}
        Dim seen As Integer = 0
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms
                                   ' A dialog is answered once it has settled for a few ticks.
                                   If f.Visible AndAlso match(f) Then
                                       seen += 1
                                       If seen < 4 Then Exit For
                                       t.Stop()
                                       act(f)
                                       Exit For
                                   End If
                               Next
                           End Sub
        t.Start()
    End Sub

    ''' <summary>
    ''' Answers the next file dialog with file.
    ''' </summary>
    Sub AnswerFile(ByVal dialog As FileDialog, ByVal file As String)
        Answer(Function(f) f.GetType().Name = "DialogForm",
               Sub(f)
                   Dim box = GetType(FileDialog).GetField("fileNameComboBox", BindingFlags.NonPublic Or BindingFlags.Instance)
                   CType(box.GetValue(dialog), ComboBox).Text = file
                   f.AcceptButton.PerformClick()
               End Sub)
    End Sub

    ''' <summary>
    ''' Waits for the next print preview to render, keeps its page images and closes it.
    ''' </summary>
    Function AnswerPreview() As List(Of Image)
        Dim pages As New List(Of Image)
        Answer(Function(f) TypeOf f Is PrintPreviewDialog AndAlso PreviewPages(CType(f, PrintPreviewDialog)) IsNot Nothing, _
               Sub(f)
                   For Each p As PreviewPageInfo In PreviewPages(CType(f, PrintPreviewDialog))
                       pages.Add(New Bitmap(p.Image))
                   Next
                   f.Close()
               End Sub)
        Return pages
    End Function

    Private Function PreviewPages(ByVal d As PrintPreviewDialog) As PreviewPageInfo()
        Return GetType(PrintPreviewControl).GetField("page_infos", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(d.PrintPreviewControl)
    End Function

    ''' <summary>
    ''' Counts the dark pixels of img between the fractions top and bottom of its height.
    ''' </summary>
    Function Ink(ByVal img As Image, Optional ByVal top As Double = 0, Optional ByVal bottom As Double = 1) As Integer
        Dim b As New Bitmap(img)
        Dim n As Integer = 0
        For y As Integer = CInt(b.Height * top) To CInt(b.Height * bottom) - 1
            For x As Integer = 0 To b.Width - 1
                If b.GetPixel(x, y).GetBrightness() < 0.5 Then n += 1
            Next
        Next
        Return n
    End Function

    Function CallPrivate(ByVal obj As Object, ByVal name As String, ByVal ParamArray args() As Object) As Object
        Return obj.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(obj, args)
    End Function

    Function PrivateField(ByVal obj As Object, ByVal name As String) As Object
        Return obj.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(obj)
    End Function

    Function Query(ByVal sql As String) As DataTable
        Dim dt As New DataTable
        Using da As New SqliteDataAdapter(sql, "Data Source=" & mdb_file_name & ";FailIfMissing=True")
            da.Fill(dt)
        End Using
        Return dt
    End Function

    ''' <summary>
    ''' Every Module1 setting as text, arrays joined, to compare before and after.
    ''' </summary>
    Function Settings() As String
        Dim sb As New StringBuilder
        For Each fi As FieldInfo In GetType(MainForm).Assembly.GetType("DrugBookMaker.Module1").GetFields()
            Dim v As Object = fi.GetValue(Nothing)
            If TypeOf v Is Array Then v = String.Join("|", CType(v, IEnumerable).Cast(Of Object)())
            If Not TypeOf v Is DataTable Then sb.AppendLine(fi.Name & "=" & CStr(v))
        Next
        Return sb.ToString()
    End Function
End Module

Module DatabaseHelpers
    Sub Execute(ByVal sql As String)
        Using cn As New SqliteConnection("Data Source=" & mdb_file_name & ";FailIfMissing=True")
            cn.Open()
            Using cm As New SqliteCommand(sql, cn)
                cm.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' A database made by Drug計算 whose PrintTable then holds one mark per page, page p's mark at
    ''' x = 10 + 40 (p - 1), so that a sheet shows which pages it carries.
    ''' </summary>
    Function MarkedPages(ByVal n As Integer) As MainForm
        Dim f = OpenMain(NewFolder(), Drugs(2))
        f.Button5.PerformClick()
        Execute("DELETE FROM PrintTable")
        For p As Integer = 1 To n
            Execute(String.Format("INSERT INTO PrintTable VALUES({0}, {1}, 200, 0, 0, '', 9, 0, 0, 0, '■')", p, 10 + 40 * (p - 1)))
        Next
        head_str1 = ""
        head_str2 = ""
        print_page_shift1 = 0
        Return f
    End Function

    ''' <summary>
    ''' Reads the marks of MarkedPages off a sheet drawn at scale ss: "3" for one page, "2|3" for a
    ''' left and a right page.
    ''' </summary>
    Function SheetPages(ByVal sheet As Image, ByVal ss As Double) As String
        Dim b As New Bitmap(sheet)
        Dim k As Double = b.Width / 827 ' pixels per 1/100 inch; a landscape sheet is drawn on a portrait page
        Dim found As New List(Of String)
        Dim x As Integer = 0
        While x < b.Width
            Dim ink = False
            For y As Integer = CInt(195 * ss * k) To CInt(225 * ss * k)
                If b.GetPixel(x, y).GetBrightness() < 0.5 Then ink = True
            Next
            If ink Then
                Dim units = x / k / ss
                found.Add(CStr(CInt(Math.Floor(((units Mod 827) - 5) / 40)) + 1))
                x += CInt(20 * ss * k)
            Else
                x += 1
            End If
        End While
        Return String.Join("|", found)
    End Function
End Module
