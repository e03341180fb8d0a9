''' <summary>
''' Drives the form as a user does: shown as the program shows it, its boxes filled and its buttons
''' clicked. A timer, started before a click, answers the modal message box or file dialog that the
''' click opens.
''' </summary>
Public Class FormTests
    Implements IDisposable

    ''' <summary>Where the program and the LZNV library built beside it are.</summary>
    Private ReadOnly ProgramFolder As String = AppDomain.CurrentDomain.BaseDirectory
    ''' <summary>
    ''' A fresh temp folder for this test instance's files; Dispose deletes it with all its
    ''' contents, and one test checks that it stays empty.
    ''' </summary>
    Private ReadOnly Folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    ''' <summary>
    ''' Each test gets its own form, which stays hidden until Start shows it.
    ''' </summary>
    Private ReadOnly Form As New LZNV_DemoApp_VB_NET_ClientForm_x64()

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The form is closed before the folder that its files sit in is deleted.
        Form.Close()
        Directory.Delete(Folder, True)
    End Sub

    ''' <summary>Shows the form as if the program were started in the given folder.</summary>
    Private Sub Start(startFolder As String)
        ' The status text reports the current directory at the moment the form is shown, so the
        ' change is scoped to Show and undone in Finally, even if Show throws.
        Dim previous As String = Environment.CurrentDirectory
        Environment.CurrentDirectory = startFolder
        Try
            Form.Show()
        Finally
            Environment.CurrentDirectory = previous
        End Try
    End Sub

    Private Function Box(name As String) As TextBox
        ' The search goes into nested containers and takes the first match, so a misspelled name
        ' throws on index 0 rather than returning Nothing.
        Return CType(Form.Controls.Find(name, True)(0), TextBox)
    End Function

    Private Sub Click(button As String, answer As Action(Of Form))
        ' A WinForms timer ticks on the UI thread, and the modal window that the click opens runs
        ' its own message loop, so ticks still fire while PerformClick is blocked.
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick, Sub()
                                       For Each window As Form In Application.OpenForms
                                           ' Any open form other than the test's own is taken as
                                           ' the dialog; the timer stops first so that answer runs
                                           ' only once.
                                           If window IsNot Form Then
                                               timer.Stop()
                                               answer(window)
                                               Return
                                           End If
                                       Next
                                   End Sub
            timer.Start()
            ' Returns only after answer has closed or accepted the modal window.
            CType(Form.Controls.Find(button, True)(0), Button).PerformClick()
        End Using
    End Sub

    ''' <summary>Clicks the button, then reads and closes the message box that it shows.</summary>
    Private Function ClickForMessage(button As String) As String
        Dim message As String = Nothing
        Click(button, Sub(messageBox)
                          ' The text is read by reflection from the window's non-public
                          ' msgbox_text field, so this relies on the message box being a Form with
                          ' that field.
                          message = CStr(messageBox.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(messageBox))
                          messageBox.Close()
                      End Sub)
        Return message
    End Function

    ''' <summary>Clicks the Browse button and picks the file: its full path typed as the file name, then Enter.</summary>
    Private Sub Browse(button As String, file As String)
        Click(button, Sub(dialog)
                          ' The dialog's focused control is taken to be its file name box, and
                          ' clicking its accept button acts as Enter.
                          dialog.ActiveControl.Text = file
                          CType(dialog.AcceptButton, Button).PerformClick()
                      End Sub)
    End Sub

    <Fact>
    Public Sub StatusEncodeAndDecodeSayTheLibraryWasNotLoadedWhenItIsNotBesideTheProgram()
        ' Folder holds no LZNV library, so loading it from there fails.
        Start(Folder)

        Dim status As String = Box("txtBoxLZNVEncode_Status").Text
        Assert.StartsWith("LZNV SDK DLL not loaded [Current directory: " & Environment.NewLine & Folder & "]", status)
        ' 126 is the Win32 error code for a module that could not be found.
        Assert.Contains("GetLastError = 126", status)
        Assert.EndsWith(Environment.NewLine & "LZNV SDK DLL Main Proc could not be found", status)

        Box("SourceFile_textBox").Text = Path.Combine(Folder, "source.txt")
        Box("TargetFile_textBox").Text = Path.Combine(Folder, "source.compressed")
        ' Without a located Main Proc, both buttons show this message instead of running.
        Assert.Equal("LZNV SDK DLL Main Proc could not be found", ClickForMessage("Button_LZNVEncode"))
        Assert.Equal("LZNV SDK DLL Main Proc could not be found", ClickForMessage("Button_LZNVDecode"))
    End Sub

    <Fact>
    Public Sub StatusSaysTheLibraryWasLoadedAndItsMainProcLocated()
        Start(ProgramFolder)

        Assert.Equal("LZNV SDK DLL loaded successfuly" & Environment.NewLine & "LZNV SDK DLL Main Proc was successfuly located", Box("txtBoxLZNVEncode_Status").Text)
    End Sub

    <Fact>
    Public Sub EncodeThenDecodeGivesBackTheSameBytes()
        Dim source As String = Path.Combine(Folder, "source.bin")
        Dim data(4095) As Byte
        For i As Integer = 0 To data.Length - 1
            ' The buffer is 4096 bytes in eight runs of 512 equal bytes, valued 0 to 7. For
            ' example, i = 1000 gives 1000 \ 512 = 1.
            data(i) = CByte(i \ 512)
        Next
        File.WriteAllBytes(source, data)
        Start(ProgramFolder)

        Box("SourceFile_textBox").Text = source
        Box("TargetFile_textBox").Text = source & ".compressed"
        ' A result of 0 is taken as success.
        Assert.Equal("LZNV Action result: 0", ClickForMessage("Button_LZNVEncode"))
        Assert.Equal("LZNV Action result: 0", ClickForMessage("Button_LZNVDecode"))

        ' The compressed file must be non-empty and shorter than the 4096-byte input.
        Assert.InRange(New FileInfo(source & ".compressed").Length, 1, data.Length - 1)
        ' Decode writes to the compressed name plus ".original".
        Assert.Equal(data, File.ReadAllBytes(source & ".compressed.original"))
    End Sub

    <Fact>
    Public Sub EncodeAndDecodeWithAnEmptyFilenameBoxShowAnErrorAndWriteNothing()
        Start(ProgramFolder)

        ' Only the target is filled, so the source box is the one that is missing.
        Box("TargetFile_textBox").Text = Path.Combine(Folder, "source.compressed")
        Assert.Equal("No input files were specified!", ClickForMessage("Button_LZNVEncode"))
        ' Setting the target box also filled the compressed box, so it is cleared to leave decode
        ' without an input.
        Box("Compressed_textBox").Text = ""
        Box("Original_textBox").Text = Path.Combine(Folder, "source.original")
        Assert.Equal("No input files were specified!", ClickForMessage("Button_LZNVDecode"))

        ' Neither failed action created any file in Folder.
        Assert.Empty(Directory.GetFileSystemEntries(Folder))
    End Sub

    <Fact>
    Public Sub DecodeOfAFileThatIsNotCompressedDataShowsANonzeroResult()
        Dim plain As String = Path.Combine(Folder, "plain.txt")
        File.WriteAllText(plain, "This is not compressed data.")
        Start(ProgramFolder)

        Box("Compressed_textBox").Text = plain
        Dim message As String = ClickForMessage("Button_LZNVDecode")

        Assert.StartsWith("LZNV Action result: ", message)
        ' Any nonzero code counts; the exact value is not checked.
        Assert.NotEqual("LZNV Action result: 0", message)
    End Sub

    <Fact>
    Public Sub BrowseForTheSourceNamesTheCompressedAndDecodedFiles()
        Dim source As String = Path.Combine(Folder, "source.txt")
        File.WriteAllText(source, "source")
        Start(ProgramFolder)

        ' Picking source.txt gives source.txt.compressed for the target and compressed boxes, and
        ' source.txt.compressed.original for the decode output.
        Browse("BrowseBtn_Source", source)

        Assert.Equal(source, Box("SourceFile_textBox").Text)
        Assert.Equal(source & ".compressed", Box("TargetFile_textBox").Text)
        Assert.Equal(source & ".compressed", Box("Compressed_textBox").Text)
        Assert.Equal(source & ".compressed.original", Box("Original_textBox").Text)
    End Sub

    <Fact>
    Public Sub BrowseForACompressedFileNamesTheOriginal()
        Dim compressed As String = Path.Combine(Folder, "data.compressed")
        File.WriteAllText(compressed, "compressed")
        Start(ProgramFolder)

        Browse("BrowseBtn_Compressed", compressed)

        Assert.Equal(compressed, Box("Compressed_textBox").Text)
        Assert.Equal(compressed & ".original", Box("Original_textBox").Text)
    End Sub

    <Fact>
    Public Sub TypingTheCompressedFilenameFillsTheDecodeGroup()
        Start(ProgramFolder)

        ' Typing alone, with no Browse, is enough: the decode boxes follow changes to the target
        ' box's text.
        Box("TargetFile_textBox").Text = "typed.compressed"

        Assert.Equal("typed.compressed", Box("Compressed_textBox").Text)
        Assert.Equal("typed.compressed.original", Box("Original_textBox").Text)
    End Sub

    <Fact>
    Public Sub BrowseForTheOutputNameChangesTheCompressedFilename()
        Dim output As String = Path.Combine(Folder, "output.bin")
        File.WriteAllText(output, "output")
        Start(ProgramFolder)
        ' The source is set first, to show that browsing for the output leaves it unchanged.
        Box("SourceFile_textBox").Text = "source.txt"

        Browse("BrowseBtn_Target", output)

        Assert.Equal("source.txt", Box("SourceFile_textBox").Text)
        Assert.Equal(output, Box("TargetFile_textBox").Text)
    End Sub
End Class
