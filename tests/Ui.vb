Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Base of the tests: starts the main window as the program does, reads and closes each message box as it
' shows, answers a file dialog with DialogFile, and closes every window after the test.
Public MustInherit Class Ui
    Implements IDisposable

    Protected Messages As New List(Of String)
    Protected DialogFile As String
    ''' <summary>
    ''' Message boxes and file dialogs run modal loops that block the test's click call; the timer
    ''' still ticks inside those loops on the UI thread, so it can answer them.
    ''' </summary>
    Dim WithEvents ticker As New Timer With {.Interval = 50}

    Protected Function Start(Optional ByVal times As Integer = 0) As frmmain
        ' Stores the use count that the main window reads on start, before the form is shown.
        SaveSetting("MyApp", "set", "times", times)
        ticker.Start()
        Dim form As frmmain = My.MyProject.Forms.frmmain
        form.Show()
        form.Txttime.Text = "10"
        Return form
    End Function

    Private Sub ticker_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles ticker.Tick
        ' ToArray copies the list first, since closing a form removes it from OpenForms while the
        ' loop runs.
        For Each form As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If form.GetType().Name = "MessageBoxForm" Then
                ' The box's text is read from its non-public field by name and recorded in the
                ' order the boxes show.
                Messages.Add(Field(form, "msgbox_text"))
                form.Close()
            ElseIf form.GetType().Name = "DialogForm" Then
                ' The dialog form's owner field holds the file dialog; typing DialogFile into its
                ' name box and pressing its button answers it as a user would.
                Dim dialog As Object = Field(form, "owner")
                Field(dialog, "fileNameComboBox").Text = DialogFile
                Field(dialog, "openSaveButton").PerformClick()
            End If
        Next
    End Sub

    Private Shared Function Field(ByVal owner As Object, ByVal name As String) As Object
        Dim type As Type = owner.GetType()
        ' Walks up base types until one declares the field; a name that no type declares ends at
        ' Nothing and throws.
        Do While type.GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance) Is Nothing
            type = type.BaseType
        Loop
        Return type.GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(owner)
    End Function

    ' A row as Button4 adds it: sequence, code, name, colour, price, size, quantity, detail link.
    Protected Shared Sub AddRow(ByVal form As frmmain, ByVal code As String, ByVal colour As String, ByVal size As String, ByVal quantity As String, Optional ByVal link As String = "")
        ' The sequence number is the row count plus one, so rows added in order number 1, 2, 3.
        Dim item As New ListViewItem(CStr(form.LVcontent.Items.Count + 1))
        item.SubItems.AddRange({code, "名称", colour, "10", size, quantity, link})
        form.LVcontent.Items.Add(item)
    End Sub

    Protected Shared Function Column(ByVal form As frmmain, ByVal index As Integer) As String()
        Return form.LVcontent.Items.Cast(Of ListViewItem).Select(Function(item) item.SubItems(index).Text).ToArray()
    End Function

    Protected Shared Function Row(ByVal form As frmmain, ByVal index As Integer) As String()
        Return form.LVcontent.Items(index).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(cell) cell.Text).ToArray()
    End Function

    ' The total boxes: amount, order total, postage, rows, orders.
    Protected Shared Function Totals(ByVal form As frmmain) As String()
        Return {form.TextBox1.Text, form.TextBox2.Text, form.TextBox3.Text, form.TextBox4.Text, form.TextBox5.Text}
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ticker.Dispose()
        For Each form As Form In Application.OpenForms.Cast(Of Form).ToArray()
            form.Close()
        Next
        ' Removing the rules file keeps one test's saved rules from reaching the next.
        File.Delete("c:\taodata.txt")
    End Sub
End Class
