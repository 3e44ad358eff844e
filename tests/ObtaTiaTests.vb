' The dialog tests share this class so that they run one after another.
Public Class PadTests

    ' Opens the pad; a timer on the dialog's loop records its caption and text, types newText
    ' and presses the named button.
    Private Function EditInDialog(ByVal pad As ObtaTia.ObtaTia, ByVal newText As String, ByVal buttonName As String) As String()
        ' This stays Nothing if the timer never finds an open form before ShowDialog returns.
        Dim seen As String() = Nothing
        Dim timer As New Timer With {.Interval = 100}
        ' ShowDialog blocks, but its modal loop still delivers timer ticks, so this handler runs
        ' while the dialog is up; ticks before the form opens return early.
        AddHandler timer.Tick,
            Sub()
                If Application.OpenForms.Count = 0 Then Return
                ' Stopping first makes the record, edit and click happen once.
                timer.Stop()
                Dim form As Form = Application.OpenForms(0)
                seen = {form.Text, form.Controls("txtTextbox").Text}
                form.Controls("txtTextbox").Text = newText
                ' The test relies on this click closing the dialog so that ShowDialog returns.
                CType(form.Controls(buttonName), Button).PerformClick()
            End Sub
        timer.Start()
        pad.ShowDialog()
        timer.Dispose()
        Return seen
    End Function

    <Fact>
    Public Sub OkCopiesTheEditBack()
        Dim pad As New ObtaTia.ObtaTia With {.Text = "old", .FormTitle = "Note"}
        Assert.Equal({"Note", "old"}, EditInDialog(pad, "new", "btnOK"))
        Assert.Equal("new", pad.Text)
        Assert.True(pad.DialogResultOK)
    End Sub

    <Fact>
    Public Sub CancelKeepsTheText()
        Dim pad As New ObtaTia.ObtaTia With {.Text = "old"}
        ' Without a FormTitle, the caption read back is ObtaTia.
        Assert.Equal({"ObtaTia", "old"}, EditInDialog(pad, "new", "btnCancel"))
        Assert.Equal("old", pad.Text)
        Assert.False(pad.DialogResultOK)
    End Sub

End Class

Public Class TextTests

    <Fact>
    Public Sub HostBuildsTheTextByProgId()
        ' This creates the object late-bound by ProgID, as Program.vb does, so the class must be
        ' registered for COM.
        Dim pad As Object = CreateObject("ObtaTia.ObtaTia")
        pad.Text = "ab"
        pad.AppendText("cd")
        Assert.Equal("abcd", CStr(pad.Text))
        ' Count equals the text length here, 4 for abcd.
        Assert.Equal(4, CInt(pad.Count))
    End Sub

    <Fact>
    Public Sub SplitsAtLineBreaksAndSpaces()
        Dim pad As New ObtaTia.ObtaTia With {.Text = "first line" & vbLf & "one two three", .TextFieldLength = 10}
        Dim field As String = "", separator As Integer
        pad.ResetTextPointer()
        pad.GetNextTextField(field, separator)
        ' With length 10, "first line" fills the field exactly, and the line feed at index 10
        ' gives separator 2 and moves the pointer past it to 11.
        Assert.Equal(("first line", 2, 11), (field, separator, pad.TextPointer))
        pad.GetNextTextField(field, separator)
        ' The next ten characters, "one two th", are cut at the last space, which gives separator
        ' 1 and leaves "three".
        Assert.Equal(("one two", 1), (field, separator))
        pad.GetNextTextField(field, separator)
        Assert.Equal(("three", 0), (field, separator))
        Assert.True(pad.EOS)
    End Sub

    ' expected lists each field as text:separator, joined by "|".
    <Theory>
    <InlineData("ab cd" & vbLf & "efghijklmn", "ab cd:2|efghijklmn:0")>
    <InlineData("one two three four" & vbLf, "one two:1|three four:2")>
    <InlineData("abcdefghijklmnopqrstuvwxy", "abcdefghij:0|klmnopqrst:0|uvwxy:0")>
    <InlineData("", "")>
    <InlineData("hello world", "hello:1|world:0")>
    <InlineData("abcdefghijk", "abcdefghij:0|k:0")>
    <InlineData("a", "a:0")>
    <InlineData("abc" & vbLf, "abc:2")>
    Public Sub SplitRules(ByVal text As String, ByVal expected As String)
        ' Empty text yields no field, a trailing line feed adds no empty field, and ten characters
        ' with no space are cut hard with separator 0.
        Dim pad As New ObtaTia.ObtaTia With {.Text = text, .TextFieldLength = 10}
        Dim fields As New List(Of String), field As String = "", separator As Integer
        pad.ResetTextPointer()
        Do Until pad.EOS
            pad.GetNextTextField(field, separator)
            fields.Add(field & ":" & separator)
        Loop
        Assert.Equal(expected, String.Join("|", fields))
    End Sub

End Class
