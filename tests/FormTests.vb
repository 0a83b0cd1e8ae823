''' <summary>
''' Drives the frmMain window through its buttons and checks what it shows, copies, reports and
''' records at start-up. Every test opens the form through Shown and sets the path box to a
''' temporary file built by TextFile. Answer and Message handle the modal boxes that a click opens,
''' because PerformClick does not return until such a box closes. The update and start-up tests use
''' the address and connection string from the program's own settings, so they depend on a local
''' HTTP port and a reachable MySQL database.
''' </summary>
Public Class FormTests

    ' Shows frmMain as the program does; its start-up jobs run in Load.
    Private Shared Function Shown() As CommaTags.frmMain
        Dim f As New CommaTags.frmMain
        f.Show()
        ' Runs queued window messages so that work posted during start-up has run before a test
        ' inspects the form.
        Application.DoEvents()
        Return f
    End Function

    Private Shared Function TextFile(ParamArray lines() As String) As String
        ' Creates the file empty; with no lines given, WriteAllLines leaves it empty, which is how
        ' the empty-file test gets its input.
        Dim path = IO.Path.GetTempFileName()
        IO.File.WriteAllLines(path, lines)
        Return path
    End Function

    ' Clicks button and hands the modal box that it opens to answer, which closes it.
    Private Shared Sub Answer(button As Button, answer As Action(Of Form))
        ' The timer ticks inside the modal box's message loop while PerformClick below is still
        ' blocked, so it is the only way to reach the box.
        Using t As New Timer With {.Interval = 300, .Enabled = True}
            AddHandler t.Tick, Sub()
                                   ' Stopped first so the answer runs once even if the box stays
                                   ' open past another interval.
                                   t.Stop()
                                   ' Takes the newest open form, assuming the box just opened is
                                   ' last in OpenForms.
                                   answer(Application.OpenForms.Cast(Of Form)().Last())
                               End Sub
            button.PerformClick()
        End Using
    End Sub

    ' Clicks button and returns the text of the message box that it shows.
    Private Shared Function Message(button As Button) As String
        Dim text As String = Nothing
        Answer(button, Sub(box)
                           ' Reads the shown text from a non-public instance field of the box by
                           ' reflection.
                           text = CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box))
                           box.Close()
                       End Sub)
        Return text
    End Function

    <Fact>
    Public Sub ChooseTextFileOffersTextFilesAndPutsThePickedFileInThePathBox()
        Dim path = TextFile("red")
        Using f = Shown()
            Answer(f.btnTextChoose, Sub(dialog)
                                        ' The list-style combo holds the file-type filters, and it
                                        ' must offer exactly one, text files.
                                        Assert.Equal({"Text(*.txt)"}, dialog.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDownList).Items.Cast(Of Object)().Select(Function(i) i.ToString()))
                                        ' The editable combo is the file-name field; typing the
                                        ' path there and accepting picks that file.
                                        dialog.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
                                        dialog.AcceptButton.PerformClick()
                                    End Sub)
            Assert.Equal(path, f.txtTextPath.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ShowJoinsTheLinesWithCommas()
        Using f = Shown()
            f.txtTextPath.Text = TextFile("red", "green", "blue")
            f.btnShow.PerformClick()
            ' A separator follows every line, the last included, so three lines give
            ' "red,green,blue," with a trailing comma.
            Assert.Equal("red,green,blue,", f.txtShow.Text)
            Assert.True(f.txtShow.Visible And f.btnCopy.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub ShowSpaceJoinsTheLinesWithSpaces()
        Using f = Shown()
            f.txtTextPath.Text = TextFile("red", "green", "blue")
            f.btnShowSpace.PerformClick()
            Assert.Equal("red green blue ", f.txtShow.Text)
            Assert.True(f.txtShow.Visible And f.btnCopy.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub CopyPutsTheResultsOnTheClipboard()
        Using f = Shown()
            f.txtTextPath.Text = TextFile("red", "green")
            f.btnShow.PerformClick()
            f.btnCopy.PerformClick()
            Assert.Equal("red,green,", Clipboard.GetText())
        End Using
    End Sub

    <Fact>
    Public Sub AMissingFileIsReportedAndLeavesTheResultsHidden()
        Using f = Shown()
            f.txtTextPath.Text = IO.Path.Combine(IO.Path.GetTempPath(), "no such file.txt")
            Assert.Equal("File does not exist", Message(f.btnShow))
            Assert.Equal("File does not exist", Message(f.btnShowSpace))
            ' Neither failed click may reveal the results box or the copy button.
            Assert.False(f.txtShow.Visible Or f.btnCopy.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub CopyOfAnEmptyFileReportsAnEmptyResultsBox()
        Using f = Shown()
            f.txtTextPath.Text = TextFile()
            f.btnShow.PerformClick()
            ' Show on an empty file leaves the results box empty, and Copy then reports this
            ' instead of copying.
            Assert.Equal("Results Box Is Empty", Message(f.btnCopy))
        End Using
    End Sub

    <Fact>
    Public Sub UpdateCheckEnablesTheRedButtonOnlyForAnotherVersion()
        Dim version = FileVersionInfo.GetVersionInfo(GetType(CommaTags.frmMain).Assembly.Location).ProductVersion
        ' Three cases: a newer version served, the current version served, and no server listening
        ' at all.
        For Each published In {"9.9.9", version, Nothing}
            Using listener As New Net.HttpListener
                If published IsNot Nothing Then
                    ' Listens on the scheme, host and port of the update address, answering any
                    ' path there once with the published text.
                    listener.Prefixes.Add(New Uri(CommaTags.My.Settings.UpdateAddress).GetLeftPart(UriPartial.Authority) & "/")
                    listener.Start()
                    listener.BeginGetContext(Sub(request)
                                                 Dim context = listener.EndGetContext(request)
                                                 Dim body = Text.Encoding.UTF8.GetBytes(published)
                                                 context.Response.OutputStream.Write(body, 0, body.Length)
                                                 context.Response.Close()
                                             End Sub, Nothing)
                End If
                Using f = Shown()
                    ' Only "9.9.9" counts as another version; the current version and no answer
                    ' both leave the button disabled, showing the current version.
                    Dim another = published = "9.9.9"
                    Assert.Equal(another, f.btnShidrug.Enabled)
                    Assert.Equal(If(another, "For New Version - Click Here", version), f.btnShidrug.Text)
                End Using
            End Using
        Next
    End Sub

    <Fact>
    Public Sub EachStartLogsTheDateTheTimeAndTheVersion()
        Dim log As New DataTable
        Using adapter As New MySqlDataAdapter("SELECT * FROM tblCommaTagsEng", CommaTags.My.Settings.SqlConnectionString)
            adapter.Fill(log)
            ' Counted before the form opens so that exactly one new row can be attributed to this
            ' start.
            Dim before = log.Rows.Count
            Using f = Shown()
                log.Clear()
                adapter.Fill(log)
                Assert.Equal(before + 1, log.Rows.Count)
                Dim row = log.Rows(before)
                Assert.Equal(Today, row("Mdate"))
                ' The time is stored as 24-hour hours and minutes, such as "09:05" or "23:59".
                Assert.Matches("^([01][0-9]|2[0-3]):[0-5][0-9]$", row("Mtime"))
                Assert.Equal(f.lblCurrentVersion.Text, row("Girsa"))
            End Using
        End Using
    End Sub
End Class
