''' <summary>
''' Drives the main form the way a user would: each test gets a form from Start, types an address or
''' clicks its buttons, then checks the browser's address, the result list, the log label or the
''' recorded messages. Open is the shared step for loading an address. The fetch tests check row
''' contents and the five totals from Totals, in both the multi-page and the single-page modes.
''' </summary>
Public Class WebTests
    Inherits Ui

    ''' <summary>
    ''' Assertions match this prefix with StartsWith because loaded list pages carry an extra query
    ''' such as spm.
    ''' </summary>
    Const List As String = "http://trade.taobao.com/trade/itemlist/list_sold_items.htm"

    ''' <summary>
    ''' The address is set before the click because the clicked button acts on whatever the address
    ''' box holds.
    ''' </summary>
    Shared Sub Open(ByVal form As frmmain, ByVal url As String)
        form.cbnet.Text = url
        form.Button2.PerformClick()
    End Sub

    <Fact>
    Sub StartOpensTheShopThenTheSoldItems()
        Dim form As frmmain = Start()
        Assert.StartsWith(List & "?spm=", form.WebBrowser1.Url.AbsoluteUri)
        form.Button7.PerformClick()
        Assert.Equal("http://myshop.example/", form.WebBrowser1.Url.AbsoluteUri)
    End Sub

    <Theory>
    <InlineData("", "共3页")>
    <InlineData("?pageSize=1", "共11页")>
    Sub FetchAllReadsEveryPage(ByVal query As String, ByVal log As String)
        Dim form As frmmain = Start()
        Open(form, List & query)
        form.Button4.PerformClick()
        Assert.Equal(15, form.LVcontent.Items.Count)
        Assert.Equal({"1", "A100 ", "纯棉T恤", "白色", "35", "L", "1", "http://item.taobao.com/item.htm?id=1001"}, Row(form, 0))
        Assert.Equal({"B2.05", "蓝色", "30"}, {form.LVcontent.Items(1).SubItems(1).Text, form.LVcontent.Items(1).SubItems(3).Text, form.LVcontent.Items(1).SubItems(5).Text})
        ' Row 6 has an empty column, which must stay as empty text.
        Assert.Equal({"C300", ""}, {form.LVcontent.Items(6).SubItems(1).Text, form.LVcontent.Items(6).SubItems(5).Text})
        Assert.Equal({"2070.5", "2121", "50.5", "15", "11"}, Totals(form))
        Assert.StartsWith(log, form.lbllog.Text)
    End Sub

    <Fact>
    Sub SinglePageReadsOnlyThePageShown()
        Dim form As frmmain = Start()
        ' Checking ChBsingle limits the fetch to the current page, so its totals are smaller than
        ' the full fetch's.
        form.ChBsingle.Checked = True
        form.Button4.PerformClick()
        Assert.Equal({"705.5", "726", "20.5", "6", "4"}, Totals(form))
    End Sub

    <Fact>
    Sub FetchAwayFromTheListAsksForLoginAndGoesThere()
        Dim form As frmmain = Start()
        Open(form, "http://myshop.example/")
        form.Button4.PerformClick()
        Assert.Equal("请登录淘宝后或者进入""买家中心""页面中的""已卖出的宝贝""！", Messages.Last)
        Assert.StartsWith(List, form.WebBrowser1.Url.AbsoluteUri)
        Assert.Empty(form.LVcontent.Items)
    End Sub

    <Fact>
    Sub TurningPagesAwayFromTheListOpensNothing()
        Dim form As frmmain = Start()
        Open(form, "http://myshop.example/")
        ' PerformClick does nothing on a hidden button, so the button is shown first.
        form.Btnadvice.Visible = True
        form.Btnadvice.PerformClick()
        Assert.Equal("http://myshop.example/", form.WebBrowser1.Url.AbsoluteUri)
    End Sub

    <Fact>
    Sub OpenLoadsTheAddressAndBackReturns()
        Dim form As frmmain = Start()
        Open(form, "http://item.taobao.com/item.htm?id=1005")
        Assert.Contains("连衣裙", form.WebBrowser1.Document.Body.InnerHtml)
        form.Button7.PerformClick()
        Assert.StartsWith(List & "?spm=", form.WebBrowser1.Url.AbsoluteUri)
    End Sub

    <Fact>
    Sub TheQuickLoginPageLeadsOnToTheList()
        Dim form As frmmain = Start()
        Open(form, "http://www.taobao.com/?c_isScure=true&quicklogin=true&oslanguage&sr=1366*768&osVer=windows%7C6.1&naviVer=ie%7C8&from=tb")
        Assert.StartsWith(List & "?spm=", form.WebBrowser1.Url.AbsoluteUri)
    End Sub

    <Fact>
    Sub CheckingARowOpensItsDetailPage()
        Dim form As frmmain = Start()
        form.TabControl1.SelectedIndex = 1
        AddRow(form, "A1", "白色", "L", "1", "http://item.taobao.com/item.htm?id=1001")
        AddRow(form, "C3", "红色", "S", "1", "http://item.taobao.com/item.htm?id=1005")
        ' Row 1 is selected but row 0 is checked, so the page that opens must come from the
        ' checked row.
        form.LVcontent.Items(1).Selected = True
        form.LVcontent.Items(0).Checked = True
        Assert.Equal("http://item.taobao.com/item.htm?id=1001", form.WebBrowser1.Url.AbsoluteUri)
    End Sub
End Class
