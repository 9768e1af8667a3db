''' <summary>One test a job of shared/JOBS.md, then the rules and error paths the jobs rest on.</summary>
Public Class JobTests
    Inherits FormDriver

    <Fact>
    Public Sub Start_ShowsMainWindowWithMenusPlayerGridAndFields()
        ' The title, the two top-level menus and the headers of the grid's myTable column style
        ' are checked as the window first appears.
        Assert.Equal("QURAN SPLITTER 2.0", form.Text)
        Assert.Equal({"&File", "Edit"}, form.MenuStrip1.Items.Cast(Of ToolStripItem)().Select(Function(i) i.Text))
        Dim columns = form.DataGrid1.TableStyles("myTable").GridColumnStyles.Cast(Of DataGridColumnStyle)()
        Assert.Equal({"Verse", "Milliseconds", "Time"}, columns.Select(Function(c) c.HeaderText))
        For Each part As Control In {form.AxWindowsMediaPlayer1, form.RichTextBox1, form.DataGrid1, form.Button1, form.timeBox}
            Assert.True(part.Visible)
        Next
        Assert.Equal("Split", form.Button1.Text)
        Assert.Equal("Verse:", form.Label4.Text)
    End Sub

    <Fact>
    Public Sub OpenMp3_ResetsStateAndLoadsTheFileStopped()
        ' This split leaves a row, a verse label and a time, so the empty label and box checked
        ' below show that opening the MP3 clears them.
        Split(3)
        File.WriteAllText(FilePath("surah.mp3"), "")
        AnswerDialogs(FilePath("surah.mp3"))
        form.OpenNewMP3ToolStripMenuItem.PerformClick()

        Assert.Equal(FilePath("surah.mp3"), form.AxWindowsMediaPlayer1.URL)
        ' Setting URL stops the transport, which zeroes its start position, so the earlier 3
        ' seconds are gone.
        Assert.Equal(0, form.AxWindowsMediaPlayer1.Ctlcontrols.currentPosition)
        Assert.Equal("surah.mp3", form.Label1.Text)
        Assert.Equal("", form.Label3.Text)
        Assert.Equal("", form.timeBox.Text)
    End Sub

    <Fact>
    Public Sub OpenTimingFile_FillsVersesAndTimesAndSelectsTheLastRow()
        ' This row is absent from the expected rows, so opening a timing file replaces the grid's
        ' rows rather than adding to them.
        Split(1)
        OpenTimingFile("1000", "125400", "3725000")

        ' 125400 ms is 125 s, shown 02:05; 3725000 ms is 3725 s, one hour, two minutes and five
        ' seconds, so the time gains an hours field.
        Assert.Equal({"000 1000 00:01", "001 125400 02:05", "002 3725000 01:02:05"}, Rows())
        Assert.True(form.DataGrid1.IsSelected(2))
        Assert.Equal("002", form.Label3.Text)
        Assert.Equal("3725000", form.timeBox.Text)
    End Sub

    <Fact>
    Public Sub OpenTimingFile_NumbersVersesPast9And99()
        ' 101 lines give verses 0 to 100, so the checks below hit each point where the three-digit
        ' verse number gains a digit.
        OpenTimingFile(Enumerable.Range(0, 101).Select(Function(i) CStr(i * 1000)).ToArray())

        Dim verses = Rows().Select(Function(r) r.Substring(0, 3)).ToList()
        Assert.Equal({"009", "010", "099", "100"}, {verses(9), verses(10), verses(99), verses(100)})
    End Sub

    <Fact>
    Public Sub OpenTimingFile_BadLineShowsItsMessageAndKeepsTheRowsBeforeIt()
        Split(5)
        File.WriteAllLines(FilePath("timing.txt"), {"1000", "2000", "one", "4000"})
        ' The empty second answer presses the first button of the message that the line "one"
        ' raises.
        AnswerDialogs(FilePath("timing.txt"), "")
        form.OpenTimingFileToolStripMenuItem.PerformClick()

        Assert.Equal(2, DialogsShown)
        Assert.Equal({"000 1000 00:01", "001 2000 00:02"}, Rows())
    End Sub

    <Fact>
    Public Sub OpenTranslation_ShowsTheRtf()
        OpenTranslation()

        Assert.Equal("Praise be to God, Lord of the worlds.", form.RichTextBox1.Text.Trim())
    End Sub

    <Fact>
    Public Sub Split_AddsARowAtThePlayersPosition()
        ' 12.3456 s is 12345.6 ms, shown 12346, so milliseconds are rounded, not cut off.
        Split(12.3456)
        Split(75)

        Assert.Equal({"000 12346 00:12", "001 75000 01:15"}, Rows())
        Assert.True(form.DataGrid1.IsSelected(1))
        Assert.Equal("001", form.Label3.Text)
        Assert.Equal("75000", form.timeBox.Text)
    End Sub

    <Fact>
    Public Sub Split_KeepsEveryRowReachable_AlsoAfterAShorterTimingFileOrDeletes()
        Dim grid As MyDataGrid = form.DataGrid1
        ' Forty rows overflow the grid, so its scroll bar shows and the last row must end inside
        ' the client area.
        For i = 1 To 40
            Split(i)
        Next
        Assert.InRange(grid.GetCellBounds(39, 0).Bottom, 0, grid.ClientSize.Height)

        ' Three rows fit, the scroll bar hides and the grid binds its list anew, so the first row
        ' must be back in view.
        OpenTimingFile("1000", "2000", "3000")
        Assert.InRange(grid.GetCellBounds(0, 0).Top, 0, grid.ClientSize.Height)
        Assert.InRange(grid.GetCellBounds(2, 0).Bottom, 0, grid.ClientSize.Height)

        For i = 4 To 40
            Split(i)
        Next
        ' Fifteen deletes take 40 rows to 25, and the first row must stay in view.
        For i = 1 To 15
            form.DeleteLastEntryToolStripMenuItem.PerformClick()
        Next
        Assert.InRange(grid.GetCellBounds(0, 0).Top, 0, grid.ClientSize.Height)
    End Sub

    <Fact>
    Public Sub Save_AsksOnceThenRewritesTheSamePath()
        Split(1)
        AnswerDialogs(FilePath("out.txt"))
        form.SaveToolStripMenuItem.PerformClick()
        Assert.Equal({"1000"}, File.ReadAllLines(FilePath("out.txt")))

        Split(2.5)
        ' This save reuses the first save's path, so no dialog opens; 2.5 s is written as 2500.
        form.SaveToolStripMenuItem.PerformClick()
        Assert.Equal(1, DialogsShown)
        Assert.Equal({"1000", "2500"}, File.ReadAllLines(FilePath("out.txt")))
    End Sub

    <Fact>
    Public Sub Save_OfAnEmptyGridLeavesTheFileAsItWas()
        File.WriteAllText(FilePath("out.txt"), "kept")
        ' On an empty grid the save shows a message, pressed by the "" answer, and leaves the
        ' file's text as it was.
        AnswerDialogs(FilePath("out.txt"), "")
        form.SaveToolStripMenuItem.PerformClick()

        Assert.Equal(2, DialogsShown)
        Assert.Equal("kept", File.ReadAllText(FilePath("out.txt")))
    End Sub

    <Fact>
    Public Sub SaveAs_AlwaysAsksThenWritesThere()
        Split(1)
        OpenTimingFile("7000", "8000")
        AnswerDialogs(FilePath("copy.txt"))
        form.SaveAsToolStripMenuItem.PerformClick()

        Assert.Equal(2, DialogsShown)
        Assert.Equal({"7000", "8000"}, File.ReadAllLines(FilePath("copy.txt")))
    End Sub

    <Fact>
    Public Sub DeleteLastEntry_RemovesTheLastRow_AndDoesNothingOnAnEmptyGrid()
        Split(1)
        Split(2)
        form.DeleteLastEntryToolStripMenuItem.PerformClick()
        Assert.Equal({"000 1000 00:01"}, Rows())

        ' The third delete runs on no rows and must leave the grid empty without error.
        form.DeleteLastEntryToolStripMenuItem.PerformClick()
        form.DeleteLastEntryToolStripMenuItem.PerformClick()
        Assert.Empty(Rows())
    End Sub

    <Fact>
    Public Sub ClearAll_RemovesEveryRow()
        Split(1)
        Split(2)
        form.ClearAllToolStripMenuItem.PerformClick()

        Assert.Empty(Rows())
    End Sub

    <Fact>
    Public Sub Find_SelectsTheFirstMatchAndKeepsItVisible()
        OpenTranslation()
        AnswerDialogs("Lord")
        form.FindToolStripMenuItem.PerformClick()
        ' Dialogs are answered from the timer through BeginInvoke, so messages are pumped until
        ' the selection appears.
        Pump(Function() form.RichTextBox1.SelectionLength > 0)

        Assert.Equal("Lord", form.RichTextBox1.SelectedText)
        Assert.False(form.RichTextBox1.HideSelection)

        AnswerDialogs("Moon")
        form.FindToolStripMenuItem.PerformClick()
        ' Three dialogs by now: the file dialog and two find boxes; the extra half second lets the
        ' form act on "Moon" before the unchanged selection is checked.
        Pump(Function() DialogsShown > 2)
        Pump(Function() False, 0.5)
        Assert.Equal("Lord", form.RichTextBox1.SelectedText)
    End Sub

    <Fact>
    Public Sub Find_DoesNothingBeforeATranslationOrOnEmptyInput()
        form.FindToolStripMenuItem.PerformClick()
        ' Waiting well past the dialog timer's 100 ms interval gives a find box time to appear;
        ' none may.
        Pump(Function() DialogsShown > 0, 1.5)
        Assert.Equal(0, DialogsShown)

        OpenTranslation()
        AnswerDialogs("")
        form.FindToolStripMenuItem.PerformClick()
        Pump(Function() DialogsShown > 1)
        Pump(Function() False, 0.5)
        Assert.Equal(0, form.RichTextBox1.SelectionLength)
        Assert.True(form.RichTextBox1.HideSelection)
    End Sub

    <Fact>
    Public Sub PickARow_ShowsItsMillisecondsAndVerse()
        Split(1)
        Split(2)
        MouseOnRow("OnMouseUp", 0)

        Assert.Equal("1000", form.timeBox.Text)
        Assert.Equal("000", form.Label3.Text)
    End Sub

    <Fact>
    Public Sub SeekToARow_MovesThePlayerToItsMilliseconds()
        Split(1.5)
        Split(9)
        ' Row 0 holds 1500 ms, which the transport reads back as 1.5 s.
        MouseOnRow("OnMouseDoubleClick", 0)

        Assert.Equal(1.5, form.AxWindowsMediaPlayer1.Ctlcontrols.currentPosition)
    End Sub

    <Fact>
    Public Sub EditATime_EnterWritesThePickedRowAndItsTime()
        Split(1)
        Split(2)
        MouseOnRow("OnMouseUp", 0)
        ' Enter writes the picked row 0: 65123 ms is 65 s, shown 01:05; the empty entry after it
        ' changes nothing.
        EnterTime("65123")
        EnterTime("")
        Assert.Equal({"000 65123 01:05", "001 2000 00:02"}, Rows())

        Split(3)
        ' A split picks the new row 2, so Enter writes there.
        EnterTime("4000")
        Assert.Equal({"000 65123 01:05", "001 2000 00:02", "002 4000 00:04"}, Rows())

        form.DeleteLastEntryToolStripMenuItem.PerformClick()
        ' With the picked row deleted, Enter must neither write nor re-add it.
        EnterTime("4000")
        Assert.Equal({"000 65123 01:05", "001 2000 00:02"}, Rows())
    End Sub

    <Fact>
    Public Sub TimeBox_TakesOnlyDigitsAndBackspace()
        For Each key As Char In "7" & ChrW(Keys.Back) & "a-."
            Dim press As New KeyPressEventArgs(key)
            Raise(form.timeBox, "OnKeyPress", press)
            ' A press is marked handled, and so rejected, exactly when it is neither a digit nor
            ' Backspace.
            Assert.Equal(Not (Char.IsDigit(key) OrElse key = ChrW(Keys.Back)), press.Handled)
        Next
    End Sub

    <Fact>
    Public Sub Exit_EndsTheProgram()
        ' Exit ends its process, so the program runs in a separate mono process whose assembly
        ' path is quoted in case it holds spaces.
        Dim program As Process = Process.Start(New ProcessStartInfo("mono", """" & New Uri(GetType(ExitByMenu).Assembly.CodeBase).LocalPath & """") With {.UseShellExecute = False})
        Dim ended As Boolean = program.WaitForExit(30000)
        ' A process still running after 30 s is killed so it cannot outlive the test.
        If Not ended Then program.Kill()

        Assert.True(ended)
        Assert.Equal(0, program.ExitCode)
    End Sub
End Class
