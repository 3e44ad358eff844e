' Plays the COM automation host's part: Example.exe <TextFieldLength> <FormTitle> < text
Module Program
    Sub Main(ByVal args As String())
        Dim pad As Object = CreateObject("ObtaTia.ObtaTia")
        pad.Text = ""
        Dim line As String = Console.ReadLine()
        Do Until line Is Nothing
            ' ReadLine drops the line break, so a line feed is added back for the splitter to
            ' break fields on.
            pad.AppendText(line & vbLf)
            line = Console.ReadLine()
        Loop
        pad.FormTitle = args(1)
        pad.ShowDialog()
        Console.WriteLine(pad.DialogResultOK)
        If pad.DialogResultOK Then
            Dim field As String = "", separator As Integer
            ' The field length comes from the first argument, and CInt throws on non-numeric text;
            ' fields are then read from the reset pointer until EOS.
            pad.TextFieldLength = CInt(args(0))
            pad.ResetTextPointer()
            Do Until pad.EOS
                pad.GetNextTextField(field, separator)
                Console.WriteLine(separator & vbTab & field)
            Loop
        End If
    End Sub
End Module
