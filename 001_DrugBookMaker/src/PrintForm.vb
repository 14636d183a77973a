' Prints either the PrintTable pages or the IndexPrintTable pages from layout rows stored per page
' number P. Paper size, page order and a layout mode can be chosen: plain, even-only, odd-only,
' side-by-side pairs, or folded groups of four. On load the form fills its choices from shared
' print settings and reads the highest page of each table. Each change handler writes its
' control's value straight back to those settings. Both buttons call PrePrint first, which sets
' the paper, fixes sp and ep, and sets current_page, end_page and the step ad. PrintPage then
' draws one sheet per event, holding one or two pages side by side, and moves current_page by ad
' until it passes end_page.
Imports System.Data.OleDb
Public Class PrintForm

    ''' <summary>
    ''' Items of the paper combo; PrePrint and GetSS match the chosen text against these same
    ''' strings, so a new size needs a case in both.
    ''' </summary>
    Dim PaperSize() As String = New String(4) {"A3", "A4", "A5", "B4", "B5"}
    Dim PaperSort() As String = New String(1) {"昇順", "降順"}
    ''' <summary>
    ''' PrePrint, PrintPage and GetSS all branch on these exact strings; text matching none of them
    ''' is printed one page per sheet with step 1 or -1.
    ''' </summary>
    Dim PrintType() As String = New String(6) {"普通", "偶数のみ", "奇数のみ", "袋とじ", "２つ折り", "２つ折り表", "２つ折り裏"}

    ''' <summary>
    ''' Highest P found in PrintTable and IndexPrintTable by maxpage; 0 when the table has no rows.
    ''' </summary>
    Dim MaxPageD As Integer
    Dim MaxPageI As Integer

    ''' <summary>
    ''' Print cursor: PrintPage draws from current_page and steps it by ad until it passes end_page,
    ''' so PrePrint must reset all three before every preview or print.
    ''' </summary>
    Dim current_page As Integer
    Dim end_page As Integer
    ''' <summary>
    ''' Clamped first and last page from PageCheckD or PageCheckI, ordered so sp &lt;= ep.
    ''' </summary>
    Dim sp As Integer
    Dim ep As Integer
    Dim ad As Integer

    Private Sub PrintForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim i As Integer
        ' A stored flag that is False checks the other option of its group: the index and the
        ' typed range.
        RadioButton2.Checked = print_yakuzai
        RadioButton1.Checked = Not print_yakuzai
        RadioButton3.Checked = print_all
        RadioButton4.Checked = Not print_all
        ComboBox1.Items.Clear()
        For i = 0 To PaperSize.Length - 1
            ComboBox1.Items.Add(PaperSize(i))
        Next
        ComboBox1.Text = print_paper_size
        ComboBox2.Items.Clear()
        For i = 0 To PrintType.Length - 1
            ComboBox2.Items.Add(PrintType(i))
        Next
        ComboBox2.Text = print_houhou
        ComboBox3.Items.Clear()
        For i = 0 To PaperSort.Length - 1
            ComboBox3.Items.Add(PaperSort(i))
        Next
        If print_asc Then
            ComboBox3.Text = "昇順"
        Else
            ComboBox3.Text = "降順"
        End If
        ' Page counts appear as "1～n", or "0" when that table has no rows.
        Call maxpage()
        If MaxPageI > 0 Then
            TextBox3.Text = "1～" & MaxPageI
        Else
            TextBox3.Text = "0"
        End If
        If MaxPageD > 0 Then
            TextBox4.Text = "1～" & MaxPageD
        Else
            TextBox4.Text = "0"
        End If
        ' Setting these texts fires their TextChanged handlers, which write the same values back
        ' to the settings.
        TextBox1.Text = print_start
        TextBox2.Text = print_end
        TextBox5.Text = print_page_shift1
        TextBox6.Text = print_page_shift2
    End Sub

    ''' <summary>
    ''' Prepares PrintDocument1 and the cursor from the current control values; it must run before
    ''' each preview or print.
    ''' </summary>
    Private Sub PrePrint()
        Dim p As System.Drawing.Printing.PaperSize
        Dim pp As System.Drawing.Printing.PaperKind

        '用紙サイズチェック
        pp = Printing.PaperKind.A4
        ' Text matching none of the sizes keeps A4.
        If ComboBox1.Text = "A3" Then pp = Printing.PaperKind.A3
        If ComboBox1.Text = "A4" Then pp = Printing.PaperKind.A4
        If ComboBox1.Text = "A5" Then pp = Printing.PaperKind.A5
        If ComboBox1.Text = "B4" Then pp = Printing.PaperKind.B4
        If ComboBox1.Text = "B5" Then pp = Printing.PaperKind.B5
        ' Takes the printer's paper entry of that kind; if the printer lists none, the page size
        ' is left as it was, and if it lists several, the last one is used.
        For Each p In PrintDocument1.PrinterSettings.PaperSizes
            If p.Kind = pp Then
                PrintDocument1.DefaultPageSettings.PaperSize = p
            End If
        Next p

        'ランドスケープ設定
        If ComboBox2.Text = "袋とじ" Or
            ComboBox2.Text = "２つ折り" Or
            ComboBox2.Text = "２つ折り表" Or
            ComboBox2.Text = "２つ折り裏" Then
            PrintDocument1.DefaultPageSettings.Landscape = True
        Else
            PrintDocument1.DefaultPageSettings.Landscape = False
        End If

        'ページチェック
        If RadioButton1.Checked Then
            Call PageCheckI()
        Else
            Call PageCheckD()
        End If

        '開始終了の範囲を設定
        ' A single page in a two-up (landscape) mode still takes the alignment below.
        If sp = ep And Not PrintDocument1.DefaultPageSettings.Landscape Then
            current_page = sp
            end_page = ep
            ad = 1
        ElseIf ComboBox3.Text = "昇順" Then
            If ComboBox2.Text = "偶数のみ" Then
                ' Rounds sp up to even: sp=3 gives Int(2)*2=4, and sp=4 gives Int(2.5)*2=4.
                current_page = Int((sp + 1) / 2) * 2
                end_page = ep
                ad = 2
            ElseIf ComboBox2.Text = "奇数のみ" Then
                ' Rounds sp up to odd: sp=4 gives 5, and sp=3 gives 3.
                current_page = Int(sp / 2) * 2 + 1
                end_page = ep
                ad = 2
            ElseIf ComboBox2.Text = "袋とじ" Then
                ' Starts on the odd page of sp's pair, because PrintPage draws current_page and
                ' current_page+1 side by side: sp=4 gives 3, so the first sheet is 3|4.
                current_page = Int((sp - 1) / 2) * 2 + 1
                end_page = ep
                ad = 2
            ElseIf ComboBox2.Text = "２つ折り" Then
                ' Widens to whole groups of four. With sp=6 and ep=6 this gives 5 and 8; with step
                ' 2 PrintPage sees 5 and then 7 and draws the sheets 6|7 and 8|5.
                current_page = Int((sp - 1) / 4) * 4 + 1
                end_page = Int((ep - 1) / 4) * 4 + 4
                ad = 2
            ElseIf ComboBox2.Text = "２つ折り表" Then
                ' Front sheets only, starting at group start + 1: sp=1 gives 2, and steps of 4
                ' then print 2|3 and 6|7.
                current_page = Int((sp - 1) / 4) * 4 + 2
                end_page = ep
                ad = 4
            ElseIf ComboBox2.Text = "２つ折り裏" Then
                ' Back sheets only, starting at the group start: sp=6 gives 5, printed as 8|5, and
                ' the next is 12|9.
                current_page = Int((sp - 1) / 4) * 4 + 1
                end_page = ep
                ad = 4
            Else
                current_page = sp
                end_page = ep
                ad = 1
            End If
        Else
            If ComboBox2.Text = "偶数のみ" Then
                ' Rounds ep down to even: ep=7 gives 6, then 4 and 2, down to sp.
                current_page = Int(ep / 2) * 2
                end_page = sp
                ad = -2
            ElseIf ComboBox2.Text = "奇数のみ" Then
                ' Rounds ep down to odd: ep=8 gives Int(3.5)*2+1=7.
                current_page = Int((ep - 1) / 2) * 2 + 1
                end_page = sp
                ad = -2
            ElseIf ComboBox2.Text = "袋とじ" Then
                ' Starts from the odd page of ep's pair: ep=6 gives 5, so the first sheet is 5|6.
                current_page = Int((ep - 1) / 2) * 2 + 1
                end_page = sp
                ad = -2
            ElseIf ComboBox2.Text = "２つ折り" Then
                ' Takes the last odd turn of ep's group and the first page of sp's group. With
                ' ep=8 and sp=5 this gives 7 and 5, so the sheets are 8|5 then 6|7, the ascending
                ' sheets in reverse.
                current_page = Int((ep - 1) / 4) * 4 + 3
                end_page = Int((sp - 1) / 4) * 4 + 1
                ad = -2
            ElseIf ComboBox2.Text = "２つ折り表" Then
                ' Front and back modes start from ep's group and step back by 4 until they pass
                ' sp.
                current_page = Int((ep - 1) / 4) * 4 + 2
                end_page = sp
                ad = -4
            ElseIf ComboBox2.Text = "２つ折り裏" Then
                current_page = Int((ep - 1) / 4) * 4 + 1
                end_page = sp
                ad = -4
            Else
                current_page = ep
                end_page = sp
                ad = -1
            End If
        End If

        'ページシフトの設定
        If TextBox5.Text = "" Then TextBox5.Text = 0
        If Not IsNumeric(TextBox5.Text) Then TextBox5.Text = 0

    End Sub

    ''' <summary>
    ''' Finds the highest P of each table by sorting in descending order and reading only the first
    ''' row. An empty table gives 0. On an error a message is shown and that maximum keeps its
    ''' previous value.
    ''' </summary>
    Private Sub maxpage()
        Dim SQ As String
        Dim CNA As New OleDbConnection
        Dim CMD As New OleDbCommand
        Dim DTR As OleDbDataReader = Nothing

        SQ = "SELECT * FROM PrintTable ORDER BY P DESC"
        Try
            ' One connection and command serve both queries; Finally closes the connection before
            ' it is reopened below.
            CNA.ConnectionString = ConString
            CMD.Connection = CNA
            CMD.CommandText = SQ
            CNA.Open()
            DTR = CMD.ExecuteReader(CommandBehavior.SingleRow)
            If DTR.Read Then
                MaxPageD = CInt(DTR("P"))
            Else
                MaxPageD = 0
            End If
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.OkOnly, "エラー")
        Finally
            If DTR IsNot Nothing Then DTR.Close()
            If CNA IsNot Nothing Then CNA.Close()
        End Try

        SQ = "SELECT * FROM IndexPrintTable ORDER BY P DESC"
        Try
            CNA.ConnectionString = ConString
            CMD.Connection = CNA
            CMD.CommandText = SQ
            CNA.Open()
            DTR = CMD.ExecuteReader(CommandBehavior.SingleRow)
            If DTR.Read Then
                MaxPageI = CInt(DTR("P"))
            Else
                MaxPageI = 0
            End If
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.OkOnly, "エラー")
        Finally
            If DTR IsNot Nothing Then DTR.Close()
            If CNA IsNot Nothing Then CNA.Close()
        End Try

    End Sub

    ''' <summary>
    ''' The preview renders every page through PrintPage and so moves the cursor; PrePrint resets it
    ''' first.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call PrePrint()
        PrintPreviewDialog1.Document = PrintDocument1
        PrintPreviewDialog1.ShowDialog()
    End Sub

    ''' <summary>
    ''' PrePrint runs again here because a preview or an earlier print leaves current_page past
    ''' end_page.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Call PrePrint()
        PrintDialog1.Document = PrintDocument1
        If PrintDialog1.ShowDialog() = DialogResult.OK Then
            ' Mono's preview and print dialog each leave their print controller on the document.
            PrintDocument1.PrintController = New Printing.StandardPrintController
            PrintDocument1.Print()
        End If
    End Sub

    ''' <summary>
    ''' Draws one sheet per call. In two-up modes the left page goes at offset 0 and the right page
    ''' at 827, which the page drawers multiply by ss; other modes draw one page at 0.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        If RadioButton1.Checked Then
            If ComboBox2.Text = "袋とじ" Then
                Call PrintIndex1Page(current_page, e, 0)
                Call PrintIndex1Page(current_page + 1, e, 827)
            ElseIf ComboBox2.Text = "２つ折り" Then
                ' The group's first turn (start+0) draws the inner pages and the next turn draws
                ' the outer pages: current_page 5 draws 6|7, and 7 draws 8|5.
                If ((current_page - 1) Mod 4) = 0 Then
                    Call PrintIndex1Page(Int(current_page / 4) * 4 + 2, e, 0)
                    Call PrintIndex1Page(Int(current_page / 4) * 4 + 3, e, 827)
                Else
                    Call PrintIndex1Page(Int(current_page / 4) * 4 + 4, e, 0)
                    Call PrintIndex1Page(Int(current_page / 4) * 4 + 1, e, 827)
                End If
            ElseIf ComboBox2.Text = "２つ折り表" Then
                Call PrintIndex1Page(current_page, e, 0)
                Call PrintIndex1Page(current_page + 1, e, 827)
            ElseIf ComboBox2.Text = "２つ折り裏" Then
                ' Here current_page is the group start, so 5 draws 8|5.
                Call PrintIndex1Page(current_page + 3, e, 0)
                Call PrintIndex1Page(current_page + 0, e, 827)
            Else
                Call PrintIndex1Page(current_page, e, 0)
            End If
        Else
            ' Same layouts as the branch above, drawn from PrintTable instead.
            If ComboBox2.Text = "袋とじ" Then
                Call PrintDrug1Page(current_page, e, 0)
                Call PrintDrug1Page(current_page + 1, e, 827)
            ElseIf ComboBox2.Text = "２つ折り" Then
                If ((current_page - 1) Mod 4) = 0 Then
                    Call PrintDrug1Page(Int(current_page / 4) * 4 + 2, e, 0)
                    Call PrintDrug1Page(Int(current_page / 4) * 4 + 3, e, 827)
                Else
                    Call PrintDrug1Page(Int(current_page / 4) * 4 + 4, e, 0)
                    Call PrintDrug1Page(Int(current_page / 4) * 4 + 1, e, 827)
                End If
            ElseIf ComboBox2.Text = "２つ折り表" Then
                Call PrintDrug1Page(current_page, e, 0)
                Call PrintDrug1Page(current_page + 1, e, 827)
            ElseIf ComboBox2.Text = "２つ折り裏" Then
                Call PrintDrug1Page(current_page + 3, e, 0)
                Call PrintDrug1Page(current_page + 0, e, 827)
            Else
                Call PrintDrug1Page(current_page, e, 0)
            End If
        End If
        '継続判断
        current_page = current_page + ad
        ' Continues while the moved cursor has not passed end_page in the step's direction:
        ' ascending 1..3 with step 1 prints 1, 2 and 3, then stops at 4.
        e.HasMorePages = False
        If ad > 0 Then
            If current_page <= end_page Then e.HasMorePages = True
        Else
            If current_page >= end_page Then e.HasMorePages = True
        End If
    End Sub

    ''' <summary>
    ''' Draws page p of PrintTable at horizontal offset xp: each stored row first, then the page
    ''' number and the header from the shared page_ and head_ settings.
    ''' </summary>
    Private Sub PrintDrug1Page(ByVal p As Integer, ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal xp As Integer)
        Dim i As Integer
        Dim d As DataTable
        '作成要素
        Dim font_name As String
        Dim font_size As Single
        Dim font_style As System.Drawing.FontStyle
        Dim wfont As Font
        Dim rc As RectangleF
        Dim SQ As String
        '計算要素
        Dim ss As Single
        Dim yp As Integer

        'スケール計算値
        ss = GetSS()
        'ページシフトオフセット
        If p Mod 2 = 0 Then
            yp = CInt(print_page_shift2 / 25.4 * 100 * ss)
        Else
            yp = CInt(print_page_shift1 / 25.4 * 100 * ss)
        End If
        'データテーブル更新
        d = New DataTable
        SQ = "SELECT * FROM PrintTable WHERE P = " & p
        ' A failed query leaves the table empty, so no rows are drawn, but the page number and
        ' header still are.
        Try
            Using oda = New OleDbDataAdapter(SQ, ConString)
                oda.Fill(d)
            End Using
        Catch ex As Exception

        End Try

        '各項目印刷
        For i = 0 To d.Rows.Count - 1
            '基本設定
            font_style = FontStyle.Regular
            If d.Rows(i).Item("FB") = True Then
                font_style += FontStyle.Bold
            End If
            If d.Rows(i).Item("FI") = True Then
                font_style += FontStyle.Italic
            End If
            If d.Rows(i).Item("FU") = True Then
                font_style += FontStyle.Underline
            End If
            ' A blank FN falls back to MS Gothic and an FS of 0 to 9 pt; both sizes are multiplied
            ' by ss.
            If d.Rows(i).Item("FN") = "" Then
                font_name = "ＭＳ ゴシック"
            Else
                font_name = d.Rows(i).Item("FN")
            End If
            '個別設定
            If d.Rows(i).Item("FS") = 0 Then
                font_size = 9 * ss
            Else
                font_size = d.Rows(i).Item("FS") * ss
            End If
            wfont = New Font(font_name, font_size, font_style)
            ' A row with W and H both 0 is drawn at a point with no wrapping; any other size is
            ' drawn into that rectangle. Row X, Y, W and H are only multiplied by ss, with no
            ' millimetre conversion.
            If d.Rows(i).Item("W") = 0 And d.Rows(i).Item("H") = 0 Then
                e.Graphics.DrawString(d.Rows(i).Item("S"), wfont, Brushes.Black, (d.Rows(i).Item("X") * ss + xp * ss) + yp, d.Rows(i).Item("Y") * ss)
            Else
                rc.X = (d.Rows(i).Item("X") * ss + xp * ss) + yp
                rc.Y = d.Rows(i).Item("Y") * ss
                rc.Width = d.Rows(i).Item("W") * ss
                rc.Height = d.Rows(i).Item("H") * ss
                e.Graphics.DrawString(d.Rows(i).Item("S"), wfont, Brushes.Black, rc)
            End If
            wfont.Dispose()
        Next
        'ページ番号印刷
        '基本設定
        font_style = FontStyle.Regular
        If page_fb = True Then
            font_style += FontStyle.Bold
        End If
        If page_fi = True Then
            font_style += FontStyle.Italic
        End If
        If page_fu = True Then
            font_style += FontStyle.Underline
        End If
        If page_fn = "" Then
            font_name = "ＭＳ ゴシック"
        Else
            font_name = page_fn
        End If
        '個別設定
        If page_fs = 0 Then
            font_size = 9 * ss
        Else
            font_size = page_fs * ss
        End If
        wfont = New Font(font_name, font_size, font_style)
        ' The text joins page_str1, p and page_str2; page_x and page_y are millimetres converted
        ' the same way as the shift.
        e.Graphics.DrawString(page_str1 & p & page_str2, wfont, Brushes.Black, (page_x / 25.4 * 100 * ss) + xp * ss + yp, (page_y / 25.4 * 100 * ss))
        wfont.Dispose()

        'ヘッダー印刷
        '基本設定
        font_style = FontStyle.Regular
        If head_fb = True Then
            font_style += FontStyle.Bold
        End If
        If head_fi = True Then
            font_style += FontStyle.Italic
        End If
        If head_fu = True Then
            font_style += FontStyle.Underline
        End If
        If head_fn = "" Then
            font_name = "ＭＳ ゴシック"
        Else
            font_name = head_fn
        End If
        '個別設定
        If head_fs = 0 Then
            font_size = 9 * ss
        Else
            font_size = head_fs * ss
        End If
        wfont = New Font(font_name, font_size, font_style)
        ' The header joins head_str1 and head_str2 and does not include p, so every page shows the
        ' same header.
        e.Graphics.DrawString(head_str1 & head_str2, wfont, Brushes.Black, (head_x / 25.4 * 100 * ss) + xp * ss + yp, (head_y / 25.4 * 100 * ss))
        wfont.Dispose()
    End Sub

    ''' <summary>
    ''' Like PrintDrug1Page but reads IndexPrintTable, draws every row into its W by H rectangle,
    ''' and adds no page number or header.
    ''' </summary>
    Private Sub PrintIndex1Page(ByVal p As Integer, ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal xp As Integer)
        Dim i As Integer
        Dim d As DataTable
        '作成要素
        Dim font_name As String
        Dim font_size As Single
        Dim font_style As System.Drawing.FontStyle
        Dim wfont As Font
        Dim rc As RectangleF
        Dim SQ As String
        '計算要素
        Dim ss As Single
        Dim yp As Integer

        'スケール計算値
        ss = GetSS()
        'ページシフトオフセット
        If p Mod 2 = 0 Then
            yp = CInt(print_page_shift2 / 25.4 * 100 * ss)
        Else
            yp = CInt(print_page_shift1 / 25.4 * 100 * ss)
        End If
        'データテーブル更新
        d = New DataTable
        SQ = "SELECT * FROM IndexPrintTable WHERE P = " & p
        Try
            Using oda = New OleDbDataAdapter(SQ, ConString)
                oda.Fill(d)
            End Using
        Catch ex As Exception

        End Try
        '各項目印刷
        For i = 0 To d.Rows.Count - 1
            '基本設定
            font_style = FontStyle.Regular
            If d.Rows(i).Item("FB") = True Then
                font_style += FontStyle.Bold
            End If
            If d.Rows(i).Item("FI") = True Then
                font_style += FontStyle.Italic
            End If
            If d.Rows(i).Item("FU") = True Then
                font_style += FontStyle.Underline
            End If
            If d.Rows(i).Item("FN") = "" Then
                font_name = "ＭＳ ゴシック"
            Else
                font_name = d.Rows(i).Item("FN")
            End If
            '個別設定
            If d.Rows(i).Item("FS") = 0 Then
                font_size = 9 * ss
            Else
                font_size = d.Rows(i).Item("FS") * ss
            End If
            rc.X = d.Rows(i).Item("X") * ss + xp * ss + yp
            rc.Y = d.Rows(i).Item("Y") * ss
            rc.Width = d.Rows(i).Item("W") * ss
            rc.Height = d.Rows(i).Item("H") * ss
            wfont = New Font(font_name, font_size, font_style)
            e.Graphics.DrawString(d.Rows(i).Item("S"), wfont, Brushes.Black, rc)
            wfont.Dispose()
        Next

    End Sub
    ''' <summary>
    ''' True when PrintTable holds at least one row for page p; a failed query returns False.
    ''' </summary>
    Private Function CheckDrugPage(ByVal p As Integer) As Boolean
        Dim SQ As String
        Dim d As DataTable

        d = New DataTable
        SQ = "SELECT * FROM PrintTable WHERE P = " & p
        Try
            Using oda = New OleDbDataAdapter(SQ, ConString)
                oda.Fill(d)
            End Using
        Catch ex As Exception

        End Try
        If d.Rows.Count > 0 Then
            CheckDrugPage = True
        Else
            CheckDrugPage = False
        End If
    End Function

    ''' <summary>
    ''' True when IndexPrintTable holds at least one row for page p; a failed query returns False.
    ''' </summary>
    Private Function CheckIndexPage(ByVal p As Integer) As Boolean
        Dim SQ As String
        Dim d As DataTable

        d = New DataTable
        SQ = "SELECT * FROM IndexPrintTable WHERE P = " & p
        Try
            Using oda = New OleDbDataAdapter(SQ, ConString)
                oda.Fill(d)
            End Using
        Catch ex As Exception

        End Try
        If d.Rows.Count > 0 Then
            CheckIndexPage = True
        Else
            CheckIndexPage = False
        End If
    End Function

    ''' <summary>
    ''' Returns the factor applied to every stored coordinate and font size, chosen by paper size
    ''' and by whether the mode is two-up. Two-up on A3 and single-page on A4 both give 1, so stored
    ''' layouts are drawn unchanged there. Unknown paper text gives 1.
    ''' </summary>
    Private Function GetSS() As Single
        '用紙サイズに応じてスケールを決める
        '表面　ランドスケージング
        If ComboBox2.Text = "袋とじ" Or
            ComboBox2.Text = "２つ折り" Or
            ComboBox2.Text = "２つ折り表" Or
            ComboBox2.Text = "２つ折り裏" Then
            If ComboBox1.Text = "A3" Then
                GetSS = 1
            ElseIf ComboBox1.Text = "A4" Then
                GetSS = 0.7070707
            ElseIf ComboBox1.Text = "A5" Then
                GetSS = 0.4983165
            ElseIf ComboBox1.Text = "B4" Then
                GetSS = 0.86531985
            ElseIf ComboBox1.Text = "B5" Then
                GetSS = 0.61279464
            Else
                GetSS = 1
            End If
        Else
            If ComboBox1.Text = "A3" Then
                GetSS = 1.4142857
            ElseIf ComboBox1.Text = "A4" Then
                GetSS = 1
            ElseIf ComboBox1.Text = "A5" Then
                GetSS = 0.7047619
            ElseIf ComboBox1.Text = "B4" Then
                GetSS = 1.2238095
            ElseIf ComboBox1.Text = "B5" Then
                GetSS = 0.8666667
            Else
                GetSS = 1
            End If
        End If

    End Function

    ''' <summary>
    ''' Sets sp and ep for PrintTable. All pages gives 1..MaxPageD. Otherwise a blank, non-numeric
    ''' or out-of-range start becomes 1 and such an end becomes MaxPageD; start "abc" and end "3"
    ''' with 10 pages give 1..3.
    ''' </summary>
    Private Sub PageCheckD()
        If RadioButton3.Checked Then
            sp = 1
            ep = MaxPageD
        Else
            If TextBox1.Text = "" Then
                sp = 1
            ElseIf IsNumeric(TextBox1.Text) Then
                If TextBox1.Text < 1 Or TextBox1.Text > MaxPageD Then
                    sp = 1
                Else
                    ' CInt rounds a fractional entry, with halves going to even, so "2.5" gives 2.
                    sp = CInt(TextBox1.Text)
                End If
            Else
                sp = 1
            End If
            If TextBox2.Text = "" Then
                ep = MaxPageD
            ElseIf IsNumeric(TextBox2.Text) Then
                If TextBox2.Text < 1 Or TextBox2.Text > MaxPageD Then
                    ep = MaxPageD
                Else
                    ep = CInt(TextBox2.Text)
                End If
            Else
                ep = MaxPageD
            End If
        End If
        ' Reversed entries are swapped: 7 and 3 give sp=3 and ep=7.
        If sp > ep Then
            Dim i As Integer
            i = sp
            sp = ep
            ep = i
        End If
    End Sub

    ''' <summary>
    ''' Same rules as PageCheckD, checked against MaxPageI for IndexPrintTable.
    ''' </summary>
    Private Sub PageCheckI()
        If RadioButton3.Checked Then
            sp = 1
            ep = MaxPageI
        Else
            If TextBox1.Text = "" Then
                sp = 1
            ElseIf IsNumeric(TextBox1.Text) Then
                If TextBox1.Text < 1 Or TextBox1.Text > MaxPageI Then
                    sp = 1
                Else
                    sp = CInt(TextBox1.Text)
                End If
            Else
                sp = 1
            End If
            If TextBox2.Text = "" Then
                ep = MaxPageI
            ElseIf IsNumeric(TextBox2.Text) Then
                If TextBox2.Text < 1 Or TextBox2.Text > MaxPageI Then
                    ep = MaxPageI
                Else
                    ep = CInt(TextBox2.Text)
                End If
            Else
                ep = MaxPageI
            End If
        End If
        If sp > ep Then
            Dim i As Integer
            i = sp
            sp = ep
            ep = i
        End If
    End Sub

    ''' <summary>
    ''' Unchecking RadioButton2 when its partner is chosen also fires this, so one handler keeps the
    ''' flag current.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        print_yakuzai = RadioButton2.Checked
    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        print_all = RadioButton3.Checked
    End Sub

    ''' <summary>
    ''' Blank or non-numeric text keeps the stored start; Int truncates downward, so "3.7" stores 3.
    ''' </summary>
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        If TextBox1.Text <> "" Then
            If IsNumeric(TextBox1.Text) Then
                print_start = CInt(Int(TextBox1.Text))
            End If
        End If
    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged
        If TextBox2.Text <> "" Then
            If IsNumeric(TextBox2.Text) Then
                print_end = CInt(Int(TextBox2.Text))
            End If
        End If
    End Sub

    Private Sub ComboBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.TextChanged
        print_paper_size = ComboBox1.Text
    End Sub

    Private Sub ComboBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.TextChanged
        print_houhou = ComboBox2.Text
    End Sub

    Private Sub ComboBox3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox3.TextChanged
        ' Any text other than "降順" stores ascending.
        If ComboBox3.Text = "降順" Then
            print_asc = False
        Else
            print_asc = True
        End If
    End Sub

    ''' <summary>
    ''' Stores whole millimetres truncated by Int; PrePrint's reset of a blank TextBox5 to 0 reaches
    ''' the setting through here.
    ''' </summary>
    Private Sub TextBox5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox5.TextChanged
        If TextBox5.Text <> "" Then
            If IsNumeric(TextBox5.Text) Then
                print_page_shift1 = CInt(Int(TextBox5.Text))
            End If
        End If
    End Sub

    Private Sub TextBox6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox6.TextChanged
        If TextBox6.Text <> "" Then
            If IsNumeric(TextBox6.Text) Then
                print_page_shift2 = CInt(Int(TextBox6.Text))
            End If
        End If
    End Sub
End Class
