''' <summary>
''' Edits the drug-page layout held in Module1: one row per column setting, the page number and
''' header rows, and the sheet. The values are shown each time the form opens; OK writes them back,
''' and キャンセル leaves Module1 as it was.
''' </summary>
Public Class LayoutForm
    Dim clmdt As DataTable '列設定
    Dim pagedt As DataTable 'ページ番号、ヘッダー

    ''' <summary>
    ''' Makes a table from name and type pairs. Only text columns take an empty cell, so numbers and
    ''' flags must be given.
    ''' </summary>
    Friend Shared Function MakeTable(ByVal ParamArray cols() As Object) As DataTable
        Dim dt As New DataTable
        Dim i As Integer
        For i = 0 To cols.Length - 1 Step 2
            dt.Columns.Add(cols(i), cols(i + 1)).AllowDBNull = (cols(i + 1) Is GetType(String))
        Next
        Return dt
    End Function

    Private Sub LayoutForm_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        Dim i As Integer
        If Not Visible Then
            Exit Sub
        End If
        '列設定
        clmdt = MakeTable("項目名", GetType(String), "表示", GetType(Boolean), "固定枠", GetType(Boolean), _
            "同上", GetType(Boolean), "x", GetType(Integer), "y", GetType(Integer), "幅", GetType(Integer), _
            "高さ", GetType(Integer), "フォント", GetType(String), "サイズ", GetType(Integer), _
            "太字", GetType(Boolean), "斜体", GetType(Boolean), "下線", GetType(Boolean), _
            "項目前", GetType(String), "項目後", GetType(String))
        For i = 0 To clmnm.Length - 1
            clmdt.Rows.Add(clmnm(i), clmck1(i), clmck2(i), clmck3(i), clmx(i), clmy(i), clmw(i), clmh(i), _
                clmft(i), clmfs(i), clmfb(i), clmfi(i), clmfu(i), clmkh(i), clmkh2(i))
        Next
        DataGridView1.DataSource = clmdt

        'ページ番号、ヘッダー
        pagedt = MakeTable("項目", GetType(String), "表示1", GetType(Boolean), "表示2", GetType(Boolean), _
            "x", GetType(Integer), "y", GetType(Integer), "幅", GetType(Integer), "高さ", GetType(Integer), _
            "フォント", GetType(String), "サイズ", GetType(Single), "太字", GetType(Boolean), _
            "斜体", GetType(Boolean), "下線", GetType(Boolean), "前", GetType(String), "後", GetType(String))
        pagedt.Rows.Add("ページ", page_ck1, page_ck2, page_x, page_y, page_w, page_h, page_fn, page_fs, _
            page_fb, page_fi, page_fu, page_str1, page_str2)
        pagedt.Rows.Add("ヘッダー", head_ck1, head_ck2, head_x, head_y, head_w, head_h, head_fn, head_fs, _
            head_fb, head_fi, head_fu, head_str1, head_str2)
        pagedt.Columns(0).ReadOnly = True
        DataGridView2.DataSource = pagedt

        'シート
        NumericUpDown1.Value = page_tp
        NumericUpDown2.Value = page_bm
        NumericUpDown3.Value = code_clm
        NumericUpDown4.Value = name_clm
        NumericUpDown5.Value = namek_clm
        NumericUpDown6.Value = category1_clm
        NumericUpDown7.Value = category2_clm
        NumericUpDown8.Value = advance_clm
        NumericUpDown9.Value = advancek_clm
        ComboBox1.Text = nagashikomi
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'OK
        Dim i As Integer
        Dim r As DataRow
        DataGridView1.EndEdit()
        DataGridView2.EndEdit()
        For i = 0 To clmdt.Rows.Count - 1
            r = clmdt.Rows(i)
            clmnm(i) = r(0).ToString
            clmck1(i) = r(1)
            clmck2(i) = r(2)
            clmck3(i) = r(3)
            clmx(i) = r(4)
            clmy(i) = r(5)
            clmw(i) = r(6)
            clmh(i) = r(7)
            clmft(i) = r(8).ToString
            clmfs(i) = r(9)
            clmfb(i) = r(10)
            clmfi(i) = r(11)
            clmfu(i) = r(12)
            clmkh(i) = r(13).ToString
            clmkh2(i) = r(14).ToString
        Next

        r = pagedt.Rows(0)
        page_ck1 = r(1)
        page_ck2 = r(2)
        page_x = r(3)
        page_y = r(4)
        page_w = r(5)
        page_h = r(6)
        page_fn = r(7).ToString
        page_fs = r(8)
        page_fb = r(9)
        page_fi = r(10)
        page_fu = r(11)
        page_str1 = r(12).ToString
        page_str2 = r(13).ToString
        r = pagedt.Rows(1)
        head_ck1 = r(1)
        head_ck2 = r(2)
        head_x = r(3)
        head_y = r(4)
        head_w = r(5)
        head_h = r(6)
        head_fn = r(7).ToString
        head_fs = r(8)
        head_fb = r(9)
        head_fi = r(10)
        head_fu = r(11)
        head_str1 = r(12).ToString
        head_str2 = r(13).ToString

        page_tp = NumericUpDown1.Value
        page_bm = NumericUpDown2.Value
        code_clm = NumericUpDown3.Value
        name_clm = NumericUpDown4.Value
        namek_clm = NumericUpDown5.Value
        category1_clm = NumericUpDown6.Value
        category2_clm = NumericUpDown7.Value
        advance_clm = NumericUpDown8.Value
        advancek_clm = NumericUpDown9.Value
        nagashikomi = ComboBox1.Text
        Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        'キャンセル
        Close()
    End Sub
End Class
