''' <summary>
''' Checks frmmain's list of rows: saving in each chosen format with its footer, reading a saved CSV
''' back, deleting checked or all rows, clearing the totals, sorting by header clicks and the
''' caption of the fetch button. Each test builds its rows through AddRow rather than by fetching.
''' </summary>
Public Class ListTests
    Inherits Ui

    Function WithTwoRows() As frmmain
        Dim form As frmmain = Start()
        AddRow(form, "A1", "白色", "L", "2")
        AddRow(form, "B2", "黑色", "M", "1")
        ' The footer's order total reads this box, giving 30元 below.
        form.TextBox2.Text = "30"
        Return form
    End Function

    ''' <summary>
    ''' Txt and doc are written alike as tab-separated lines with 件 added to the quantity; CSV adds
    ''' a header, a sequence number and a trailing comma; an unknown choice writes no file.
    ''' </summary>
    <Theory>
    <InlineData(".txt文本", "A1	白色	L	2件" & vbCrLf & "B2	黑色	M	1件" & vbCrLf)>
    <InlineData(".doc文档", "A1	白色	L	2件" & vbCrLf & "B2	黑色	M	1件" & vbCrLf)>
    <InlineData(".csv文档", "序号,商家编码,颜色,码数,数量" & vbCrLf & "1,A1,白色,L,2件," & vbCrLf & "2,B2,黑色,M,1件," & vbCrLf)>
    <InlineData("文本", Nothing)>
    Sub SaveWritesARowALineAndTheFooter(ByVal choice As String, ByVal lines As String)
        Dim form As frmmain = WithTwoRows()
        DialogFile = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".txt")
        form.CmBgeshi.Text = choice
        form.Btnsave.PerformClick()
        If lines Is Nothing Then
            Assert.False(File.Exists(DialogFile))
        Else
            ' The 2 in 共计2件 is the row count, not the quantity sum 2 + 1 = 3.
            Assert.Equal(lines & Format(Today, "yyyy-MM-dd") & "生成数据，共计2件宝贝，订单合计30元", File.ReadAllText(DialogFile))
        End If
    End Sub

    <Fact>
    Sub ASavedCsvReadsBackWithoutHeaderAndFooter()
        Dim form As frmmain = WithTwoRows()
        DialogFile = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".csv")
        form.Btnsave.PerformClick()
        form.btnclear.PerformClick()
        form.Button8.PerformClick()
        ' Reading back skips header and footer, keeps the stored 2件 and fills the missing name,
        ' price and link cells with 空.
        Assert.Equal({"1", "A1", "空", "白色", "空", "L", "2件", "空"}, Row(form, 0))
        Assert.Equal({"1", "2"}, Column(form, 0))
    End Sub

    <Fact>
    Sub DeleteCheckedKeepsTheOthers()
        Dim form As frmmain = WithTwoRows()
        AddRow(form, "C3", "红色", "S", "1")
        form.LVcontent.Items(0).Checked = True
        form.LVcontent.Items(2).Checked = True
        form.Btndelcheck.PerformClick()
        Assert.Equal({"B2"}, Column(form, 1))
    End Sub

    <Fact>
    Sub DeleteAllEmptiesTheListAndTheTotals()
        Dim form As frmmain = WithTwoRows()
        form.btnclear.PerformClick()
        Assert.Empty(form.LVcontent.Items)
        Assert.Equal({"0", "0", "0", "0", "0"}, Totals(form))
    End Sub

    <Fact>
    Sub ClearDataResetsTheTotalsAndKeepsTheRows()
        Dim form As frmmain = WithTwoRows()
        form.Button6.PerformClick()
        Assert.Equal(2, form.LVcontent.Items.Count)
        Assert.Equal({"0", "0", "0", "0", "0"}, Totals(form))
    End Sub

    <Fact>
    Sub AHeaderClickSortsByThatColumnAndTheNextReverses()
        Dim form As frmmain = Start()
        form.TabControl1.SelectedIndex = 1
        AddRow(form, "b", "白色", "L", "9")
        AddRow(form, "a", "白色", "L", "10")
        AddRow(form, "c", "白色", "L", "2")
        ' OnColumnClick is protected, so reflection raises the header click as the list would.
        Dim onColumnClick = GetType(ListView).GetMethod("OnColumnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dim click = Sub(index As Integer) onColumnClick.Invoke(form.LVcontent, {New ColumnClickEventArgs(index)})
        click(6)
        ' Quantities sort as numbers, 10 before 9; a text sort would put 9 first.
        Assert.Equal({"10", "9", "2"}, Column(form, 6))
        click(6)
        Assert.Equal({"2", "9", "10"}, Column(form, 6))
        click(1)
        Assert.Equal({"c", "b", "a"}, Column(form, 1))
    End Sub

    <Fact>
    Sub SinglePageBoxNamesTheFetchButton()
        Dim form As frmmain = Start()
        form.ChBsingle.Checked = True
        Assert.Equal("单页获取", form.Button4.Text)
        form.ChBsingle.Checked = False
        Assert.Equal("一键获取", form.Button4.Text)
    End Sub
End Class
