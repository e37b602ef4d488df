' Collects sold-order lines from pages loaded in the embedded WebBrowser into the LVcontent list,
' tidies and merges them, and exports them to text files or reads a csv export back in. Button4
' drives the main path: it either walks every result page or reads only the current one, then cuts
' the page HTML with regular expressions into rows of eight columns (row number, code, name,
' color, price, size, quantity, detail link). Along the way it adds order count, order total and
' post fee into TextBox5, TextBox2 and TextBox3, and it recomputes TextBox4 and TextBox1 from the
' whole list. Button3 then rewrites codes from a rule file and folds duplicate rows, Btnsave
' writes the list out, and Button8 re-imports a csv. On load the form keeps a launch counter in
' the registry and compares a date on a download page, which Button1 and Button5 later fetch again
' through DownloadUpdatePage.
Imports System.IO
Imports System.Text
Imports System.Threading
Imports System.Text.RegularExpressions
Public Class frmmain

    ''' <summary>
    ''' IComparer for LVcontent that orders rows by one column, comparing numerically when both
    ''' cells parse as Integer and as text otherwise.
    ''' </summary>
    Public Class ColumnSort
        Implements IComparer
        ''' <summary>
        ''' Index into SubItems, where 0 is the item's own text (the row number).
        ''' </summary>
        Private columnNum As Integer = 0
        ''' <summary>
        ''' Set by LVcontent_ColumnClick before the comparer is assigned, so it fixes the direction
        ''' of one sort pass.
        ''' </summary>
        Public bAscending As Boolean = True
        Sub New(ByVal column_to_sort As Integer)
            columnNum = column_to_sort
        End Sub
        ''' <summary>
        ''' Returns only -1, 0 or 1, so multiplying by -1 in Compare reverses the order exactly.
        ''' </summary>
        Private Function CompareInt(ByVal x As Integer, ByVal y As Integer) As Integer
            If x > y Then
                Return 1
            ElseIf x < y Then
                Return -1
            End If
            Return 0
        End Function
        ''' <summary>
        ''' Example: "10" against "9" parses on both sides and gives 1, so 10 sorts after 9. "10"
        ''' against "abc" fails the parse and falls back to String.Compare, which is
        ''' culture-sensitive.
        ''' </summary>
        Public Function Compare(ByVal a As Object, ByVal b As Object) As Integer Implements System.Collections.IComparer.Compare
            Dim item1 As ListViewItem = CType(a, ListViewItem)
            Dim item2 As ListViewItem = CType(b, ListViewItem)
            Dim text1 As String = item1.SubItems(columnNum).Text
            Dim text2 As String = item2.SubItems(columnNum).Text
            If bAscending Then
                Dim i1, i2 As Integer
                ' Both cells must parse; if only one is numeric, the pair is compared as text.
                If (Integer.TryParse(text1, i1) AndAlso Integer.TryParse(text2, i2)) Then
                    Return CompareInt(i1, i2)
                End If
                Return [String].Compare(text1, text2)
            Else
                Dim i1, i2 As Integer
                If (Integer.TryParse(text1, i1) AndAlso Integer.TryParse(text2, i2)) Then
                    Return -1 * CompareInt(i1, i2)
                End If
                Return -1 * [String].Compare(text1, text2)
            End If
        End Function

    End Class

    ''' <summary>
    ''' Pumps the message queue time + 1 times, so its length depends on the loop count, not on a
    ''' clock.
    ''' </summary>
    Public Sub Delay(ByVal time As Integer)
        Dim j As Integer
        For j = 0 To time
            Application.DoEvents()
        Next
    End Sub
    '输出
    Private Sub Btnsave_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnsave.Click
        ' Any failing statement (file in use, bad path) is skipped, so a failed save shows no
        ' message.
        On Error Resume Next
        SaveFileDialog1.Filter = "txt文本 (*.txt)|*.txt|csv文档 (*.csv)|*.csv|doc文档 (*.doc)|*.doc" '文件类型
        SaveFileDialog1.RestoreDirectory = True '记忆路径
        ' Default name is today's date followed by the order suffix, for example "2015-03-02订单".
        SaveFileDialog1.FileName = Format(Today, "yyyy-MM-dd") & "订单"

        ' The branch is chosen by the exact CmBgeshi text. Any other value skips every branch, so
        ' no dialog appears.
        If CmBgeshi.Text = ".txt文本" Then
            SaveFileDialog1.FilterIndex = 1
            If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim tempfilename As String = SaveFileDialog1.FileName
                Dim FileStream As New FileStream(tempfilename, FileMode.Create)
                Dim StreamWriter As New StreamWriter(FileStream, System.Text.Encoding.Default)

                Dim a As String = Nothing
                Dim i As Integer
                For i = 0 To LVcontent.Items.Count - 1
                    ' One tab-separated line per row: code, color, size and quantity (columns 1,
                    ' 3, 5, 6), with the piece unit appended.
                    a = a & LVcontent.Items(i).SubItems(1).Text & vbTab & LVcontent.Items(i).SubItems(3).Text & vbTab & LVcontent.Items(i).SubItems(5).Text & vbTab & LVcontent.Items(i).SubItems(6).Text & "件" & vbCrLf
                Next
                ' A summary line without a line break closes the file: date, number of rows, and
                ' the order total taken as text from TextBox2.
                StreamWriter.Write(a & Format(Today, "yyyy-MM-dd") & "生成数据，共计" & LVcontent.Items.Count & "件宝贝，订单合计" & Me.TextBox2.Text & "元")
                ' Closing the writer flushes its buffer into the stream; the later
                ' FileStream.Close finds the stream already closed.
                StreamWriter.Close()
                FileStream.Close()
            End If
        ElseIf CmBgeshi.Text = ".doc文档" Then
            SaveFileDialog1.FilterIndex = 3
            If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim tempfilename As String = SaveFileDialog1.FileName
                Dim FileStream As New FileStream(tempfilename, FileMode.Create)
                Dim StreamWriter As New StreamWriter(FileStream, System.Text.Encoding.Default)

                Dim a As String = Nothing

                Dim i As Integer
                For i = 0 To LVcontent.Items.Count - 1
                    ' The .doc branch writes the same plain tab-separated text as .txt; only the
                    ' filter and extension differ.
                    a = a & LVcontent.Items(i).SubItems(1).Text & vbTab & LVcontent.Items(i).SubItems(3).Text & vbTab & LVcontent.Items(i).SubItems(5).Text & vbTab & LVcontent.Items(i).SubItems(6).Text & "件" & vbCrLf
                Next
                StreamWriter.Write(a & Format(Today, "yyyy-MM-dd") & "生成数据，共计" & LVcontent.Items.Count & "件宝贝，订单合计" & Me.TextBox2.Text & "元")
                StreamWriter.Close()
                FileStream.Close()
            End If
        ElseIf CmBgeshi.Text = ".csv文档" Then
            SaveFileDialog1.FilterIndex = 2
            If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim tempfilename As String = SaveFileDialog1.FileName
                Dim FileStream As New FileStream(tempfilename, FileMode.Create)
                Dim StreamWriter As New StreamWriter(FileStream, System.Text.Encoding.Default)
                Dim b As String = Nothing
                Dim i As Integer
                For i = 0 To LVcontent.Items.Count - 1
                    ' Each csv row starts with a 1-based sequence number and ends with a trailing
                    ' comma after the quantity.
                    b = b & i + 1 & "," & LVcontent.Items(i).SubItems(1).Text & "," & LVcontent.Items(i).SubItems(3).Text & "," & LVcontent.Items(i).SubItems(5).Text & "," & LVcontent.Items(i).SubItems(6).Text & "件," & vbCrLf
                Next
                ' The header line holds a non-numeric first field, and Button8 relies on that to
                ' drop it on re-import.
                Dim a As String = "序号,商家编码,颜色,码数,数量" & vbCrLf & b
                StreamWriter.Write(a & Format(Today, "yyyy-MM-dd") & "生成数据，共计" & LVcontent.Items.Count & "件宝贝，订单合计" & Me.TextBox2.Text & "元")
                StreamWriter.Close()
                FileStream.Close()
            End If
        End If
        
    End Sub
    '清除所有记录
    Private Sub btnclear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclear.Click

        ' Also resets the five counters that Button4 adds into. Button6 resets the same counters
        ' but keeps the rows.
        LVcontent.Items.Clear()
        Me.TextBox5.Text = 0
        Me.TextBox4.Text = 0
        Me.TextBox1.Text = 0
        Me.TextBox2.Text = 0
        Me.TextBox3.Text = 0



    End Sub
    '删除选中
    Private Sub Btndelcheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btndelcheck.Click
        On Error Resume Next
        Dim i As Integer
        ' Walks from the end so that removing a row does not shift rows not yet visited.
        For i = LVcontent.Items.Count - 1 To 0 Step -1
            If LVcontent.Items(i).Checked Then
                LVcontent.Items(i).Remove()
            End If
        Next

    End Sub
   
    Private Sub frmmain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Thread.Sleep blocks the UI thread for a second, and DoEvents then runs whatever messages
        ' queued up meanwhile.
        WebBrowser1.Navigate("http://myshop.example/")
        Thread.Sleep(1000)
        Application.DoEvents()
        Dim times As Long = GetSetting("MyApp", "set", "times", 0)   '第三个参数为提示的注册项目，第四个参数为默认值，打开本段代码第一次运行时返回第四个参数的值，以后再次运行时返回真实读出
        ' Launch counter: with a stored value of 0 the message offers 1000 uses and 1 is written
        ' back. With 999 it offers 1 and writes 1000, so the next launch stops at this check.
        If times >= 1000 Then
            MsgBox("试用0次数已用完，获取正式版本无限制、软件内置广告、软件定制请联系service@mail.example,电话13900000000，QQ10001000")
            Application.Exit()
            Exit Sub
        End If
        MsgBox("現在剩下:" & (1000 - times) & "次使用机会，好好珍惜！获取正式版本无限制、软件内置广告、软件定制请联系邮箱：service@mail.example，电话13900000000，QQ10001000")
        '读出注册项目的数据。第一个参数是软件的名称，第二个参数是保存在注册表的主键名称，第三个参数是注册项目名称，第四个参数是不能省略的默认值
        times += 1          '读的次数加一，并且再写入
        ' The counter is written back only after the check passes, so a launch that exits here
        ' does not raise it.
        SaveSetting("MyApp", "set", "times", CStr(times))   '将变量值写入注册表项
        ' This second Navigate supersedes the first, so the browser ends on the sold-items list
        ' (or on whatever page the site redirects to).
        WebBrowser1.Navigate("http://trade.taobao.com/trade/itemlist/list_sold_items.htm?spm=a1z0e.1.10032.2.U4wa3v&user_type=1&_fmt.q._0.c=ALL&_fmt.q._0.au=PAID&event_submit_do_query=1&action=itemlist%2Fquery_action")

        Try
            Dim wc As New Net.WebClient
            ' The page bytes are decoded as UTF-8 whatever charset the page declares.
            Dim html = System.Text.Encoding.GetEncoding("utf-8").GetString(wc.DownloadData("http://www.onlinedown.net/soft/575840.htm"))
            Dim aTime As Date
            ' The string is converted to Date by VB's implicit conversion, which follows the
            ' current culture.
            aTime = "2014-11-28"
            ' The text before "更新内容" in the page description is expected to be a date. Without the
            ' site, or without a date there, Button1 keeps its text.
            Dim gengxin As String = System.Text.RegularExpressions.Regex.Match(html, "<meta name=""description"" content=""([\S\s]*?)更新内容").Groups(1).Value
            gengxin = Replace(gengxin, vbTab, "")
            gengxin = Replace(gengxin, " ", "")
            MsgBox(gengxin)
            ' If the page date is on or before aTime, the button offers the change notes; a later
            ' date marks a newer version.
            If DateTime.Compare(aTime, CDate(gengxin)) >= 0 Then
                Button1.Text = "更新内容"
            Else
                Button1.Text = "有新版本"
            End If
        Catch
        End Try

    End Sub
    '官方博客
    Private Sub btnlearn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnlearn.Click
        System.Diagnostics.Process.Start("http://blog.example/")
    End Sub

    Private Sub Btnadvice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnadvice.Click
        ' As in Button4: without max_page, or with a wait that is not a number, the failing
        ' statement is skipped and no page is opened.
        On Error Resume Next
        ' When the pager is collapsed, the link whose markup contains changePage('11') is clicked
        ' once to change the pager.
        If InStr(WebBrowser1.Document.Body.InnerHtml, "显示更多页码") <> 0 Then

            Dim element As HtmlElement
            For Each element In WebBrowser1.Document.GetElementsByTagName("a")
                If element.OuterHtml.Contains("return changePage('11')") Then
                    element.InvokeMember("click")
                    Exit For
                End If
            Next
        End If
        ' Txttime.Text is converted to an Integer count of milliseconds. The UI is frozen during
        ' each wait, and DoEvents then lets the browser process the click.
        Thread.Sleep(Txttime.Text)
        Application.DoEvents()
        Dim a As Integer
        Dim c As Integer
        c = Regex.Match(WebBrowser1.Document.Body.InnerHtml, "var max_page = ""([\S\s]*?)"";").Groups(1).Value
        ' Pages 1 to c are opened in order. This handler only opens them; it reads no data.
        For a = 1 To c
            Dim element As HtmlElement
            For Each element In WebBrowser1.Document.GetElementsByTagName("a")

                ' A page link is found by its onclick markup containing the page number. If none
                ' matches, the loop still waits below.
                If element.OuterHtml.Contains("durexCheck(function(){changePage('" & a & "')}, '#J_page_durex')") Then

                    element.InvokeMember("click")

                    Me.lbllog.Text = "共" & c & "页，正在打开第" & a & "页"

                    Thread.Sleep(Txttime.Text)
                    Application.DoEvents()
                    Exit For

                End If

            Next
            ' A second wait after each page, so each page costs two Txttime delays when its link
            ' is found.
            Thread.Sleep(Txttime.Text)
            Application.DoEvents()



        Next


    End Sub

    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Opens whatever address is typed or selected in cbnet.
        WebBrowser1.Navigate(Me.cbnet.Text)
    End Sub
    '排序用
    Private Sub LVcontent_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles LVcontent.ColumnClick
        ' Reads the list's current Sorting before flipping it. An ascending list therefore gets a
        ' descending comparer, and the flipped Sorting value is what the next click reads.
        Dim s As New frmmain.ColumnSort(e.Column)
        s.bAscending = LVcontent.Sorting = SortOrder.Ascending
        If s.bAscending Then
            LVcontent.Sorting = SortOrder.Descending
        Else
            LVcontent.Sorting = SortOrder.Ascending
        End If
        ' Assigning the sorter sorts the items right away. Clearing it afterwards keeps new rows
        ' from being re-sorted as they are added.
        LVcontent.ListViewItemSorter = s
        LVcontent.ListViewItemSorter = Nothing
    End Sub
    '计时器
    Dim t As Long

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' t counts Timer1 ticks, and Button4 reports it as seconds in lbllog.
        t = t + 1
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Application.DoEvents()
        Dim FileText As String
        Dim i As Integer
        ' Rule file at a fixed path. When it is missing, Form2 is shown, and duplicate merging
        ' below still runs.
        Dim tempfile As String = "c:\taodata.txt"
        If File.Exists(tempfile) = False Then
            MsgBox("没有数据，请自定义保存！")
            Form2.Show()
        Else
            '读文件
            Dim FileStream As New FileStream(tempfile, FileMode.Open)          '打开文件
            Dim StreamReader As New StreamReader(FileStream)
            FileText = StreamReader.ReadToEnd()
            ' Both objects close the same stream; the text has already been read into FileText.
            FileStream.Close()             '“关闭文件”读取结束，否则文件不能访问
            StreamReader.Close()
            For i = 0 To LVcontent.Items.Count - 1

                ' Each rule runs from the rule marker up to the next double quote. The old text is
                ' what sits between the marker and the replace marker, and the new text runs up to
                ' the quote.
                Dim regex1 As New Regex("将([\S\s]*?)""")    '获取正则表达式
                Dim rules As MatchCollection = regex1.Matches(FileText)
                Dim ii As Integer
                For ii = 0 To rules.Count - 1
                    Dim rule As String = rules.Item(ii).Value
                    Dim oldtext As String = System.Text.RegularExpressions.Regex.Match(rule, "将([\S\s]*?)改为").Groups(1).Value
                    Dim newtext As String = System.Text.RegularExpressions.Regex.Match(rule, "改为([\S\s]*?)""").Groups(1).Value
                    ' Every rule is applied in file order to column 1 (the code), so a later rule
                    ' sees the output of earlier ones.
                    LVcontent.Items(i).SubItems(1).Text = Replace(LVcontent.Items(i).SubItems(1).Text, oldtext, newtext)
                Next

                ' Spaces are removed after the rules, so rules must match codes as they look
                ' before that cleanup.
                LVcontent.Items(i).SubItems(1).Text = Replace(LVcontent.Items(i).SubItems(1).Text, " ", "")


            Next
        End If


        Dim x As Integer
        ' Rows with equal code, color and size (columns 1, 3, 5) are folded into the earliest one.
        ' Example: quantities 2 and "3件" give Val 2 + 3, so the first row shows 5 and the later
        ' row is removed.
        For x = 0 To LVcontent.Items.Count - 1
            ' The inner loop runs from the end down to x + 1, so a removal never moves an index
            ' still to be checked in this pass.
            For i = LVcontent.Items.Count - 1 To x + 1 Step -1
                If LVcontent.Items(x).SubItems(1).Text = LVcontent.Items(i).SubItems(1).Text And _
                    LVcontent.Items(x).SubItems(3).Text = LVcontent.Items(i).SubItems(3).Text And _
                    LVcontent.Items(x).SubItems(5).Text = LVcontent.Items(i).SubItems(5).Text Then

                    LVcontent.Items(x).SubItems(6).Text = Val(LVcontent.Items(x).SubItems(6).Text) + Val(LVcontent.Items(i).SubItems(6).Text)
                    LVcontent.Items(i).Remove()

                End If
            Next
        Next


    End Sub

   
    Private Sub ChBsingle_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChBsingle.CheckedChanged
        ' Only the label changes; Button4 reads ChBsingle.Checked to choose between one page and
        ' all pages.
        If ChBsingle.Checked = True Then
            Button4.Text = "单页获取"
        Else
            Button4.Text = "一键获取"
        End If
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

        ' Clears the counters without touching the rows, so TextBox4 and TextBox1 no longer match
        ' the list until Button4 runs again.
        Me.TextBox5.Text = 0
        Me.TextBox4.Text = 0
        Me.TextBox1.Text = 0
        Me.TextBox2.Text = 0
        Me.TextBox3.Text = 0


    End Sub

    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        ' After the browser lands on this exact home-page address, it is sent to the sold-items
        ' list. Any other address is left alone.
        If WebBrowser1.Url.AbsoluteUri = "http://www.taobao.com/?c_isScure=true&quicklogin=true&oslanguage&sr=1366*768&osVer=windows%7C6.1&naviVer=ie%7C8&from=tb" Then
            WebBrowser1.Navigate("http://trade.taobao.com/trade/itemlist/list_sold_items.htm?spm=a1z0e.1.10032.2.U4wa3v&user_type=1&_fmt.q._0.c=ALL&_fmt.q._0.au=PAID&event_submit_do_query=1&action=itemlist%2Fquery_action")
        End If

    End Sub

    '一键获取
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Any failing conversion or missing element is skipped silently, which is how empty regex
        ' captures and a missing pager are tolerated.
        On Error Resume Next
        Me.lbllog.Text = "加载中,请耐心等待！"
        Me.TabControl1.SelectedIndex = 0
        ' The three Decimal totals start at zero on each click, and they are later added to what
        ' the text boxes already hold.
        Dim ordertotal, total, totalpost As Decimal

        ' Scraping runs only when the current URL contains the sold-items path. Otherwise the user
        ' is told to open it, and the browser is sent there.
        If InStr(WebBrowser1.Url.AbsoluteUri, "http://trade.taobao.com/trade/itemlist/list_sold_items.htm") <> 0 Then
            If Me.ChBsingle.Checked = False Then
                ' The pager is expanded first, so the later max_page and page links can be found.
                If InStr(WebBrowser1.Document.Body.InnerHtml, "显示更多页码") <> 0 Then
                    Dim element As HtmlElement
                    For Each element In WebBrowser1.Document.GetElementsByTagName("a")
                        If element.OuterHtml.Contains("durexCheck(function(){changePage('11')}, '#J_page_durex')") Then
                            element.InvokeMember("click")
                            Thread.Sleep(Txttime.Text)
                            Application.DoEvents()
                            Exit For
                        End If
                    Next
                End If
                Thread.Sleep(Txttime.Text)
                Application.DoEvents()
                Dim a As Integer
                Dim b As Integer
                ' The page count comes from the page's max_page script variable. If it is missing,
                ' the conversion fails, b stays 0 and no page is read.
                b = Regex.Match(WebBrowser1.Document.Body.InnerHtml, "var max_page = ""([\S\s]*?)"";").Groups(1).Value
                For a = 1 To b
                    Dim element As HtmlElement
                    For Each element In WebBrowser1.Document.GetElementsByTagName("a")

                        ' Same link match as Btnadvice. The page is parsed below even if no link
                        ' matched, so the current page can be read twice.
                        If element.OuterHtml.Contains("durexCheck(function(){changePage('" & a & "')}, '#J_page_durex')") Then

                            element.InvokeMember("click")

                            Me.lbllog.Text = "共" & b & "页，正在打开第" & a & "页"

                            Thread.Sleep(Txttime.Text)
                            Application.DoEvents()
                            Exit For

                        End If

                    Next

                    ' After the wait, the browser's live DOM is serialized. The patterns below
                    ' depend on the uppercase tag names and unquoted class values that this
                    ' serialization produces.
                    Thread.Sleep(Txttime.Text)
                    Application.DoEvents()
                    Dim FileText As String = ""
                    FileText = WebBrowser1.Document.Body.InnerHtml

                    ' Each order-price cell block up to the end of its row counts as one order.
                    Dim regex1 As New Regex("<TD class=order-price([\S\s]*?)</TD></TR>")    '获取正则表达式
                    Dim orders As MatchCollection = regex1.Matches(FileText)
                    Dim i As Integer
                    For i = 0 To orders.Count - 1
                        Dim orderprice As String = orders.Item(i).Value
                        ' An empty capture fails to convert, and under On Error Resume Next that
                        ' order adds nothing.
                        ordertotal = ordertotal + Regex.Match(orderprice, "<STRONG class=J_OrderPrice>([\S\s]*?)</STRONG>").Groups(1).Value
                        totalpost = totalpost + Regex.Match(orderprice, "<SPAN class=J_PostFee>([\S\s]*?)</SPAN>").Groups(1).Value
                    Next

                    ' String plus Integer is added numerically here, so TextBox5 keeps growing
                    ' across runs until it is reset.
                    Me.TextBox5.Text = Me.TextBox5.Text + orders.Count
                    Dim regex2 As New Regex("<DIV class=pic-info>([\S\s]*?)<BR></TD>")    '获取正则表达式
                    Dim goodslist As MatchCollection = regex2.Matches(FileText)
                    Dim x As Integer
                    For x = 0 To goodslist.Count - 1
                        Dim lvitem As ListViewItem = New ListViewItem()
                        ' Row numbers continue from the rows already in the list.
                        lvitem.Text = LVcontent.Items.Count + 1
                        Dim goods As String = goodslist.Item(x).Value
                        Dim numcode As String = System.Text.RegularExpressions.Regex.Match(goods, "商家编码:([\S\s]*?)</DIV>").Groups(1).Value
                        ' Only a trailing ".0" is removed: "1020.0" becomes "1020", "A1.05" stays.
                        numcode = Regex.Replace(numcode, "\.0$", "")
                        Dim goodsname As String = System.Text.RegularExpressions.Regex.Match(goods, "<DIV class=desc>([\S\s]*?)<BR><A").Groups(1).Value
                        ' The name is the link text inside the description block.
                        goodsname = System.Text.RegularExpressions.Regex.Match(goodsname, "target=_blank>([\S\s]*?)</A>").Groups(1).Value
                        Dim goodscolor As String = System.Text.RegularExpressions.Regex.Match(goods, "<DIV class=props><SPAN>([\S\s]*?)</SPAN>").Groups(1).Value
                        ' Keeps the text after the first colon; with no colon InStr gives 0 and
                        ' the whole string is kept. Example: "x:红色" becomes "红色".
                        goodscolor = Strings.Right(goodscolor, goodscolor.Length - InStr(goodscolor, ":"))
                        goodscolor = Replace(goodscolor, "图片色", "")
                        goodscolor = Replace(goodscolor, "图色", "")
                        goodscolor = Replace(goodscolor, " ", "")
                        Dim price As String = System.Text.RegularExpressions.Regex.Match(goods, "<TD class=price title=([\S\s]*?)>").Groups(1).Value
                        ' The size is taken from the second SPAN in the item, which follows the
                        ' first one directly.
                        Dim goodssize As String = System.Text.RegularExpressions.Regex.Match(goods, "</SPAN><SPAN>([\S\s]*?)</SPAN>").Groups(1).Value
                        goodssize = Strings.Right(goodssize, goodssize.Length - InStr(goodssize, ":"))
                        goodssize = Replace(goodssize, "均码", "")
                        goodssize = Replace(goodssize, " ", "")
                        Dim amount As String = System.Text.RegularExpressions.Regex.Match(goods, "<TD class=num title=([\S\s]*?)>").Groups(1).Value
                        ' The detail link is the href of the anchor that carries the detail text
                        ' and image. LVcontent_ItemCheck later navigates to it.
                        Dim detailedpage As String = System.Text.RegularExpressions.Regex.Match(goods, "查看宝贝详情 href=""([\S\s]*?)"" target=_blank><IMG alt=查看宝贝详情").Groups(1).Value
                        ' This column order is what every other handler indexes: 1 code, 2 name, 3
                        ' color, 4 price, 5 size, 6 quantity, 7 link.
                        With lvitem
                            .SubItems.Add(numcode) '编号
                            .SubItems.Add(goodsname)
                            .SubItems.Add(goodscolor)
                            .SubItems.Add(price)
                            .SubItems.Add(goodssize)
                            .SubItems.Add(amount)
                            .SubItems.Add(detailedpage)
                        End With
                        Me.LVcontent.Items.Add(lvitem)

                    Next

                Next
                Dim z As Integer
                For z = 0 To LVcontent.Items.Count - 1
                    ' The total is recomputed over every row in the list, including rows from
                    ' earlier runs or a csv import. Val reads the leading number, so price "25.5"
                    ' and quantity "2" add 51.
                    total = total + Val(LVcontent.Items(z).SubItems(4).Text) * Val(LVcontent.Items(z).SubItems(6).Text)

                Next
                Me.lbllog.Text = "共" & b & "页，共用时" & t & "秒!"
                Me.TextBox4.Text = Me.LVcontent.Items.Count
                Me.TextBox1.Text = total
                ' TextBox2 and TextBox3 accumulate like TextBox5, whereas TextBox4 and TextBox1
                ' are replaced.
                Me.TextBox2.Text = Me.TextBox2.Text + ordertotal
                Me.TextBox3.Text = Me.TextBox3.Text + totalpost

            Else
                ' Single-page mode waits once and parses only what is loaded now, using the same
                ' patterns as the multi-page loop.
                Thread.Sleep(Txttime.Text)
                Application.DoEvents()
                Dim FileText As String = ""
                FileText = WebBrowser1.Document.Body.InnerHtml

                Dim regex1 As New Regex("<TD class=order-price([\S\s]*?)</TD></TR>")    '获取正则表达式
                Dim orders As MatchCollection = regex1.Matches(FileText)
                Dim i As Integer
                For i = 0 To orders.Count - 1
                    Dim orderprice As String = orders.Item(i).Value
                    ordertotal = ordertotal + Regex.Match(orderprice, "<STRONG class=J_OrderPrice>([\S\s]*?)</STRONG>").Groups(1).Value
                    totalpost = totalpost + Regex.Match(orderprice, "<SPAN class=J_PostFee>([\S\s]*?)</SPAN>").Groups(1).Value
                Next


                Dim regex2 As New Regex("<DIV class=pic-info>([\S\s]*?)<BR></TD>")    '获取正则表达式
                Dim goodslist As MatchCollection = regex2.Matches(FileText)
                Dim x As Integer
                For x = 0 To goodslist.Count - 1
                    Dim lvitem As ListViewItem = New ListViewItem()
                    lvitem.Text = LVcontent.Items.Count + 1
                    Dim goods As String = goodslist.Item(x).Value
                    Dim numcode As String = System.Text.RegularExpressions.Regex.Match(goods, "商家编码:([\S\s]*?)</DIV>").Groups(1).Value
                    numcode = Regex.Replace(numcode, "\.0$", "")
                    Dim goodsname As String = System.Text.RegularExpressions.Regex.Match(goods, "<DIV class=desc>([\S\s]*?)<BR><A").Groups(1).Value
                    goodsname = System.Text.RegularExpressions.Regex.Match(goodsname, "target=_blank>([\S\s]*?)</A>").Groups(1).Value
                    Dim goodscolor As String = System.Text.RegularExpressions.Regex.Match(goods, "<DIV class=props><SPAN>([\S\s]*?)</SPAN>").Groups(1).Value
                    goodscolor = Strings.Right(goodscolor, goodscolor.Length - InStr(goodscolor, ":"))
                    goodscolor = Replace(goodscolor, "图片色", "")
                    goodscolor = Replace(goodscolor, "图色", "")
                    goodscolor = Replace(goodscolor, " ", "")
                    Dim price As String = System.Text.RegularExpressions.Regex.Match(goods, "<TD class=price title=([\S\s]*?)>").Groups(1).Value
                    Dim goodssize As String = System.Text.RegularExpressions.Regex.Match(goods, "</SPAN><SPAN>([\S\s]*?)</SPAN>").Groups(1).Value
                    goodssize = Strings.Right(goodssize, goodssize.Length - InStr(goodssize, ":"))
                    goodssize = Replace(goodssize, "均码", "")
                    goodssize = Replace(goodssize, " ", "")
                    Dim amount As String = System.Text.RegularExpressions.Regex.Match(goods, "<TD class=num title=([\S\s]*?)>").Groups(1).Value
                    Dim detailedpage As String = System.Text.RegularExpressions.Regex.Match(goods, "查看宝贝详情 href=""([\S\s]*?)"" target=_blank><IMG alt=查看宝贝详情").Groups(1).Value
                    With lvitem
                        .SubItems.Add(numcode) '编号
                        .SubItems.Add(goodsname)
                        .SubItems.Add(goodscolor)
                        .SubItems.Add(price)
                        .SubItems.Add(goodssize)
                        .SubItems.Add(amount)
                        .SubItems.Add(detailedpage)
                    End With
                    Me.LVcontent.Items.Add(lvitem)

                Next
                Dim z As Integer
                For z = 0 To LVcontent.Items.Count - 1
                    total = total + Val(LVcontent.Items(z).SubItems(4).Text) * Val(LVcontent.Items(z).SubItems(6).Text)

                Next
                ' In this branch the order count is added after parsing; the multi-page branch
                ' adds it per page.
                Me.lbllog.Text = "当前页面共用时" & t & "秒"
                Me.TextBox5.Text = Me.TextBox5.Text + orders.Count
                Me.TextBox4.Text = Me.LVcontent.Items.Count
                Me.TextBox1.Text = total
                Me.TextBox2.Text = Me.TextBox2.Text + ordertotal
                Me.TextBox3.Text = Me.TextBox3.Text + totalpost

            End If
            ' Switches to the list tab after a scrape.
            Me.TabControl1.SelectedIndex = 1
        Else
            ' Shown when the browser is not on the sold-items page; the navigation below goes
            ' there for the next try.
            MsgBox("请登录淘宝后或者进入""买家中心""页面中的""已卖出的宝贝""！")
            WebBrowser1.Navigate("http://trade.taobao.com/trade/itemlist/list_sold_items.htm?spm=a1z0e.1.10032.2.U4wa3v&user_type=1&_fmt.q._0.c=ALL&_fmt.q._0.au=PAID&event_submit_do_query=1&action=itemlist%2Fquery_action")
        End If

    End Sub

    '本地数据
    Private Sub Btnlocal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnlocal.Click
        On Error Resume Next
        ' Form2 is also the window Button3 opens when the rule file is missing.
        Form2.Show()

    End Sub

    ''' <summary>
    ''' The update site's page for Button1 and Button5, or Nothing after the download's error is shown.
    ''' </summary>
    Private Function DownloadUpdatePage() As String
        Try
            Dim wc As New Net.WebClient
            Return System.Text.Encoding.GetEncoding("utf-8").GetString(wc.DownloadData("http://www.onlinedown.net/soft/575840.htm"))
        Catch ex As Exception
            MsgBox(ex.Message)
            Return Nothing
        End Try
    End Function

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        ' DownloadUpdatePage has already shown any download error, so Nothing just ends the
        ' handler.
        Dim html As String = DownloadUpdatePage()
        If html Is Nothing Then Exit Sub
        'Download
        Dim FileStream As New FileStream("c:\1.txt", FileMode.Create)
        ' The page was decoded from UTF-8 and is re-encoded with the system default ANSI code
        ' page, so characters outside it may be lost.
        Dim StreamWriter As New StreamWriter(FileStream, System.Text.Encoding.Default)
        StreamWriter.Write(html)
        StreamWriter.Close()
        FileStream.Close()

    End Sub

   
    Private Sub LVcontent_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles LVcontent.ItemCheck
        ' ItemCheck fires for both checking and unchecking, before the new state is applied, so
        ' either click navigates.
        On Error Resume Next
        ' Opens column 7 of the row whose box was clicked.
        WebBrowser1.Navigate(LVcontent.Items(e.Index).SubItems(7).Text)

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The action depends on the label that frmmain_Load set from the date comparison.
        If Button1.Text = "更新内容" Then
            Dim html As String = DownloadUpdatePage()
            If html Is Nothing Then Exit Sub
            Dim gengxin As String
            ' Shows the change notes from the first dTxt div, with paragraph tags, spaces and tabs
            ' removed.
            gengxin = System.Text.RegularExpressions.Regex.Match(html, "<div class=""dTxt"">([\S\s]*?)</div>").Groups(1).Value
            gengxin = Replace(gengxin, "<p>", "")
            gengxin = Replace(gengxin, "</p>", "")
            gengxin = Replace(gengxin, " ", "")
            gengxin = Replace(gengxin, vbTab, "")
            MsgBox(gengxin)

        ElseIf Button1.Text = "有新版本" Then
            ' Both pages open in the system's default browser, not in WebBrowser1.
            System.Diagnostics.Process.Start("http://www.onlinedown.net/soft/575840.htm")
            System.Diagnostics.Process.Start("http://blog.example/item/update")

        End If
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' Steps WebBrowser1 back through its history.
        WebBrowser1.GoBack()
    End Sub

    '读取csv数据
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        ' Errors from short or malformed lines are skipped statement by statement, so such a line
        ' can still add a partly filled row.
        On Error Resume Next
        TabControl1.SelectedIndex = 1
        OpenFileDialog1.FileName = "需要打开的csv"
        OpenFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        OpenFileDialog1.Filter = "csv文档 (*.csv)|*.csv" '文件类型
        OpenFileDialog1.RestoreDirectory = True '记忆路径
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim sr As StreamReader = New StreamReader(OpenFileDialog1.FileName, System.Text.Encoding.Default)
            Dim y As Integer
            If sr IsNot Nothing Then
                Dim line As String
                Dim ary() As String
                While Not sr.EndOfStream
                    Dim lvitem As ListViewItem = New ListViewItem()
                    line = sr.ReadLine()
                    ' Fields 0 to 4 match Btnsave's csv layout: sequence, code, color, size,
                    ' quantity. The name, price and link columns get the placeholder "空".
                    ary = line.Split(",")
                    lvitem.Text = ary(0)
                    With lvitem
                        .SubItems.Add(ary(1)) '编号
                        .SubItems.Add("空")
                        .SubItems.Add(ary(2))
                        .SubItems.Add("空")
                        .SubItems.Add(ary(3))
                        .SubItems.Add(ary(4))
                        .SubItems.Add("空")
                    End With
                    Me.LVcontent.Items.Add(lvitem)
                End While
                ' Rows whose first cell is not numeric are dropped from the whole list. This
                ' removes the header line and the summary line of a csv export, because the
                ' summary has no ASCII commas and keeps its full text as the first cell.
                For y = LVcontent.Items.Count - 1 To 0 Step -1
                    If Not IsNumeric(LVcontent.Items(y).SubItems(0).Text) = True Then
                        LVcontent.Items(y).Remove()
                    End If
                Next
                ' The reader is closed only after the list has been filled; if an error is skipped
                ' earlier, it may stay open.
                sr.Close()
            End If
        End If

    End Sub
End Class
