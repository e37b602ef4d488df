' Stand-in for the web sites the program reaches: the software page of the update check, the shop
' page, the shop's sold-items pages with their detail pages, and the quick-login landing page.
' The program reaches it as its http_proxy, so each request names the whole URL. The pages are
' built from the data files in the folder that STUB_DATA names, read anew for every request.
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions

Module Server

    Sub Main(ByVal args As String())
        Dim listener As New HttpListener
        listener.Prefixes.Add("http://*:" & args(0) & "/")
        listener.Start()
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Dim body As Byte() = Encoding.UTF8.GetBytes(Page(New Uri(context.Request.RawUrl)))
            context.Response.ContentType = "text/html; charset=utf-8"
            context.Response.ContentLength64 = body.Length
            context.Response.OutputStream.Write(body, 0, body.Length)
            context.Response.Close()
        Loop
    End Sub

    Function Data(ByVal name As String) As String()
        Return File.ReadAllLines(Path.Combine(Environment.GetEnvironmentVariable("STUB_DATA"), name))
    End Function

    Function Page(ByVal url As Uri) As String
        If url.Host = "www.onlinedown.net" Then
            ' soft.txt: the latest version's date, then its notes, one a line.
            Dim soft As String() = Data("soft.txt")
            Return "<html><head><meta name=""description"" content=""" & soft(0) & " 更新内容：" & soft(1) & """></head>" &
                "<body><div class=""dTxt""><p>" & String.Join("</p>" & vbLf & "<p>", soft.Skip(1)) & "</p></div></body></html>"
        End If
        If url.AbsolutePath = "/trade/itemlist/list_sold_items.htm" Then Return SoldItems(url)
        Dim title As String = url.Host
        For Each line As String In Data("orders.txt")
            Dim f As String() = line.Split(vbTab)
            If f(0) = "item" AndAlso f(7) = url.AbsoluteUri Then title = f(2)
        Next
        Return "<HTML><HEAD><TITLE>" & title & "</TITLE></HEAD><BODY><H1>" & title & "</H1></BODY></HTML>"
    End Function

    ' orders.txt: "pagesize N", then per order "order TOTAL POSTAGE" followed by its item lines,
    ' "item CODE NAME COLOUR SIZE PRICE QUANTITY LINK", tab-separated. A pageSize in the query
    ' takes the place of the file's page size; pageNum picks the page.
    Function SoldItems(ByVal url As Uri) As String
        Dim lines As String() = Data("orders.txt")
        Dim size As Integer = Regex.Match(url.Query & "pageSize=" & lines(0).Split(vbTab)(1), "pageSize=(\d+)").Groups(1).Value
        Dim current As Integer = Regex.Match(url.Query & "pageNum=1", "pageNum=(\d+)").Groups(1).Value
        Dim orders As New List(Of String)
        For Each line As String In lines.Skip(1)
            Dim f As String() = line.Split(vbTab)
            If f(0) = "order" Then
                orders.Add("<TR><TD class=order-price><STRONG class=J_OrderPrice>" & f(1) & "</STRONG>(含快递:<SPAN class=J_PostFee>" & f(2) & "</SPAN>)</TD></TR>")
            Else
                orders(orders.Count - 1) &= "<TR><TD><DIV class=pic-info><A class=pic title=查看宝贝详情 href=""" & f(7) & """ target=_blank><IMG alt=查看宝贝详情 src=""""></A></DIV>" &
                    "<DIV class=desc><A href=""" & f(7) & """ target=_blank>" & f(2) & "</A><BR><A class=snap>[交易快照]</A></DIV>" &
                    "<DIV class=props><SPAN>颜色分类:" & f(3) & "</SPAN><SPAN>尺码:" & f(4) & "</SPAN></DIV><DIV>商家编码:" & f(1) & "</DIV></TD>" &
                    "<TD class=price title=" & f(5) & ">" & f(5) & "</TD><TD class=num title=" & f(6) & ">" & f(6) & "<BR></TD></TR>"
            End If
        Next
        Dim pages As Integer = Math.Ceiling(orders.Count / size)
        Dim html As New StringBuilder("<HTML><HEAD><TITLE>已卖出的宝贝</TITLE></HEAD><BODY><SCRIPT>var max_page = """ & pages & """;</SCRIPT>")
        For Each order In orders.Skip((current - 1) * size).Take(size)
            html.Append("<TABLE class=order><TBODY>" & order & "</TBODY></TABLE>")
        Next
        html.Append("<DIV class=pager>")
        For k As Integer = 1 To pages
            If k <> current Then html.Append("<A onclick=""return durexCheck(function(){changePage('" & k & "')}, '#J_page_durex')"" href=""list_sold_items.htm?pageSize=" & size & "&pageNum=" & k & """>" & k & "</A>")
        Next
        If pages > 10 Then html.Append("<SPAN>显示更多页码</SPAN>")
        Return html.Append("</DIV></BODY></HTML>").ToString()
    End Function
End Module
