Public Class StartTests
    Inherits Ui

    <Fact>
    Sub StartCountsTheUseAndShowsTheSiteDate()
        Dim form As frmmain = Start(5)
        Assert.StartsWith("現在剩下:995次使用机会", Messages(0))
        Assert.Equal("6", GetSetting("MyApp", "set", "times"))
        Assert.Equal("2014-11-20", Messages(1))
        Assert.Equal("更新内容", form.Button1.Text)
    End Sub

    <Fact>
    Sub ALaterSiteDateOffersTheNewVersion()
        Dim soft As String = Path.Combine(Environment.GetEnvironmentVariable("STUB_DATA"), "soft.txt")
        Dim kept As String = File.ReadAllText(soft)
        Try
            File.WriteAllText(soft, "2014-11-29" & vbLf & "新版本")
            Assert.Equal("有新版本", Start().Button1.Text)
        Finally
            File.WriteAllText(soft, kept)
        End Try
    End Sub

    <Fact>
    Sub TheTrialEndsAtAThousandUses()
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
