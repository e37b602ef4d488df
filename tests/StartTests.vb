Imports System.Net

Public Class StartTests
    Inherits Ui

    <Fact>
    Sub StartCountsTheUseAndShowsTheSiteDate()
        ' A stored count of 5 is raised to 6 on start, and the first message reports 1000 - 5 =
        ' 995 uses left.
        Dim form As frmmain = Start(5)
        Assert.StartsWith("現在剩下:995次使用机会", Messages(0))
        Assert.Equal("6", GetSetting("MyApp", "set", "times"))
        ' The second message is the date from the first line of the stub site's soft.txt.
        Assert.Equal("2014-11-20", Messages(1))
        Assert.Equal("更新内容", form.Button1.Text)
    End Sub

    ' A later date offers the new version; a page without a date leaves the button as it is.
    <Theory>
    <InlineData("2014-11-29", "有新版本")>
    <InlineData("新版式", "更新内容")>
    Sub TheSiteDateSetsTheUpdateButton(ByVal firstLine As String, ByVal text As String)
        ' The stub server reads soft.txt anew for each request, so rewriting it changes what Start
        ' fetches; Finally restores it for later tests.
        Dim soft As String = Path.Combine(Environment.GetEnvironmentVariable("STUB_DATA"), "soft.txt")
        Dim kept As String = File.ReadAllText(soft)
        Try
            File.WriteAllText(soft, firstLine & vbLf & "新版本")
            Dim form As frmmain = Start()
            Assert.True(form.Visible)
            Assert.Equal(text, form.Button1.Text)
        Finally
            File.WriteAllText(soft, kept)
        End Try
    End Sub

    <Fact>
    Sub WithoutTheUpdateSiteTheWindowOpensAndTheButtonSaysSo()
        Dim kept As IWebProxy = WebRequest.DefaultWebProxy
        ' A proxy at port 1 makes the site unreachable: only the use-count message appears, and
        ' the button, when clicked, shows a second one.
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:1/")
        Try
            Dim form As frmmain = Start()
            Assert.True(form.Visible)
            Assert.Single(Messages)
            form.Button1.PerformClick()
            Assert.Equal(2, Messages.Count)
        Finally
            WebRequest.DefaultWebProxy = kept
        End Try
    End Sub

    <Fact>
    Sub TheTrialEndsAtAThousandUses()
        ' At 1000 uses the count is not raised, a single message ends the trial and the window
        ' stays hidden.
        Dim form As frmmain = Start(1000)
        Assert.StartsWith("试用0次数已用完", Assert.Single(Messages))
        Assert.Equal("1000", GetSetting("MyApp", "set", "times"))
        Assert.False(form.Visible)
    End Sub

    <Fact>
    Sub UpdateNotesShowWithoutTagsSpacesOrTabs()
        Start().Button1.PerformClick()
        Assert.Equal("1.修正商家编码的读取。" & vbLf & "2.新增读取csv。", Messages.Last)
    End Sub
End Class
