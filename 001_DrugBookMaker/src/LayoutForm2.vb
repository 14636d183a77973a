''' <summary>
''' Edits the index layout held in Module1: one row per serstr label and the alternate-line
''' underline. The values are shown each time the form opens; OK writes them back, and キャンセル
''' leaves Module1 as it was.
''' </summary>
Public Class LayoutForm2
    Dim inddt As DataTable '索引設定

    Private Sub LayoutForm2_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        Dim i As Integer
        If Not Visible Then
            Exit Sub
        End If
        inddt = LayoutForm.MakeTable("項目", GetType(String), "表示", GetType(Boolean), "x", GetType(Integer), _
            "y", GetType(Integer), "幅", GetType(Integer), "高さ", GetType(Integer), "フォント", GetType(String), _
            "サイズ", GetType(Single), "太字", GetType(Boolean), "斜体", GetType(Boolean), "下線", GetType(Boolean), _
            "項目前", GetType(String), "項目後", GetType(String))
        For i = 0 To serstr.Length - 1
            inddt.Rows.Add(serstr(i), indck1(i), indx(i), indy(i), indw(i), indh(i), indft(i), indfs(i), _
                indfb(i), indfi(i), indfu(i), indkh(i), indkh2(i))
        Next
        inddt.Columns(0).ReadOnly = True
        DataGridView1.DataSource = inddt
        CheckBox1.Checked = index_ul
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'OK
        Dim i As Integer
        Dim r As DataRow
        DataGridView1.EndEdit()
        For i = 0 To serstr.Length - 1
            r = inddt.Rows(i)
            indck1(i) = r(1)
            indx(i) = r(2)
            indy(i) = r(3)
            indw(i) = r(4)
            indh(i) = r(5)
            indft(i) = r(6).ToString
            indfs(i) = r(7)
            indfb(i) = r(8)
            indfi(i) = r(9)
            indfu(i) = r(10)
            indkh(i) = r(11).ToString
            indkh2(i) = r(12).ToString
        Next
        index_ul = CheckBox1.Checked
        Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        'キャンセル
        Close()
    End Sub
End Class
