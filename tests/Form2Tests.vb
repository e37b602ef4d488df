''' <summary>
''' Checks the rules that Form2 saves to c:\taodata.txt and that Button3 applies: each save appends
''' one line and refreshes the text box, rules run in file order so a later rule sees earlier
''' results, and rows that then share code, colour and size merge by summing quantities.
''' </summary>
Public Class Form2Tests
    Inherits Ui

    <Fact>
    Sub RulesSavedInForm2LandInTheRulesFileInOrder()
        Start().Btnlocal.PerformClick()
        Dim rules As Form2 = Application.OpenForms("Form2")
        For Each rule In {({"A100", "A1"}), ({"B2", "B"})}
            rules.TextBox1.Text = rule(0)
            rules.TextBox2.Text = rule(1)
            rules.Btnsave.PerformClick()
        Next
        Assert.Equal("将A100改为A1""" & vbCrLf & "将B2改为B""" & vbCrLf, File.ReadAllText("c:\taodata.txt"))
        Assert.Equal(File.ReadAllText("c:\taodata.txt"), rules.TextBox3.Text)
    End Sub

    <Fact>
    Sub RulesRunInFileOrderThenRowsWithTheSameCodeColourAndSizeMerge()
        File.WriteAllText("c:\taodata.txt", "将A100改为A1""" & vbCrLf & "将A1改为X""" & vbCrLf)
        Dim form As frmmain = Start()
        AddRow(form, "A100 ", "白色", "L", "1")
        AddRow(form, "X", "白色", "L", "2")
        AddRow(form, "A1", "白色", "M", "4")
        AddRow(form, "A100", "黑色", "L", "8")
        form.Button3.PerformClick()
        Assert.Equal({"X", "X", "X"}, Column(form, 1))
        Assert.Equal({"3", "4", "8"}, Column(form, 6))
    End Sub

    <Fact>
    Sub WithoutRulesForm2OpensAndRowsStillMerge()
        Dim form As frmmain = Start()
        AddRow(form, "A1", "白色", "L", "2件")
        AddRow(form, "A1", "白色", "L", "1")
        form.Button3.PerformClick()
        Assert.Equal("没有数据，请自定义保存！", Messages.Last)
        Assert.NotNull(Application.OpenForms("Form2"))
        Assert.Equal({"3"}, Column(form, 6))
    End Sub
End Class
