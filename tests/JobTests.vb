Imports System.IO

''' <summary>One test for each job of the program, then the rules those jobs rest on.</summary>
Public Class JobTests
    ''' <summary>
    ''' The current year, taken when each test object is built; year files are named Y.txt, so
    ''' records dated in Y are written to this year's file.
    ''' </summary>
    Private ReadOnly Y As Integer = Today.Year

    ''' <summary>
    ''' END ends the whole process, so its step runs here, in a process of its own: a record typed
    ''' on the start screen, then END.
    ''' </summary>
    Shared Sub Main()
        Dim form = Program.Start()
        form.TextBox6.Text = "たろう"
        form.DateTimePicker6.Value = #2025/03/02 10:00:00#
        form.TextBox7.Text = "インフルエンザ"
        ' The onset change runs through Modals so that any box it opens is closed rather than
        ' stalling the child process.
        Program.Modals(Sub() form.DateTimePicker1.Value = #2025/03/01#)
        form.DateTimePicker2.Value = #2025/03/10#
        form.CheckBox1.Checked = True
        form.DateTimePicker4.Value = #2025/03/02#
        form.RichTextBox1.Text = "熱" & vbLf & "せき"
        form.Button4.PerformClick()
    End Sub

    <Fact>
    Public Sub EndWritesTheScreenAndTheNextStartShowsItAgain()
        Dim folder = Program.NewFolder()
        ' Runs this test assembly itself under mono, with its path quoted, in the new folder, so
        ' that END in Main ends only the child and not the test run.
        Dim child = Process.Start(New ProcessStartInfo("mono", """" & New Uri(GetType(JobTests).Assembly.CodeBase).LocalPath & """") With {.WorkingDirectory = folder, .UseShellExecute = False})
        ' Waits at most 60000 ms, one minute; a child still running is then killed and waited for,
        ' so the test never hangs on it.
        If Not child.WaitForExit(60000) Then child.Kill() : child.WaitForExit()
        Assert.Equal(0, child.ExitCode)
        ' NewFolder left the folder as the current directory, so this start reads what the child
        ' wrote there.
        Dim form = Program.Start()
        Assert.Equal("新規レコード", form.ToolStripStatusLabel1.Text)
        Assert.Equal({"たろう", "インフルエンザ", "熱" & vbLf & "せき"}, {form.TextBox6.Text, form.TextBox7.Text, form.RichTextBox1.Text})
        Assert.Equal({#2025/03/02 10:00:00#, #2025/03/01#, #2025/03/10#, #2025/03/02#},
                     {form.DateTimePicker6.Value, form.DateTimePicker1.Value, form.DateTimePicker2.Value, form.DateTimePicker4.Value})
        Assert.Equal({True, False, False}, {form.CheckBox1.Checked, form.CheckBox2.Checked, form.CheckBox3.Checked})
    End Sub

    <Fact>
    Public Sub StartShowsBlankNewRecordWithPlaceholder()
        Program.NewFolder()
        Dim form = Program.Start()
        Assert.Equal("新規レコード", form.ToolStripStatusLabel1.Text)
        Assert.Equal("", form.TextBox6.Text)
        Assert.Equal("", form.TextBox7.Text)
        Assert.Equal(Today, form.DateTimePicker1.Value.Date)
        Assert.Equal(New Drawing.Size(210, 203), form.PictureBox1.Image.Size)
    End Sub

    <Fact>
    Public Sub FirstStartShowsEStartUntilItsButtonRecordsTheInstall()
        Program.NewFolder(installed:=False)
        ' Without ESTART.ini the start opens EStart modally; Modals presses its button, which
        ' writes the file, so the second start opens no box.
        Assert.Equal({"EStart"}, Program.Modals(Sub() Program.Start()))
        Assert.Empty(Program.Modals(Sub() Program.Start()))
        ' A file with other text brings EStart back, so the start checks the file's text, not only
        ' that the file exists.
        File.WriteAllText("ESTART.ini", """another""")
        Assert.Equal({"EStart"}, Program.Modals(Sub() Program.Start()))
    End Sub

    <Fact>
    Public Sub SaveAddsRecordsSortedByOnsetAndReplacesTheBrowsedOne()
        Dim form = Program.StartWith(New Date(Y, 3, 1), New Date(Y, 2, 1))
        ' a was saved first but has the later onset, yet the file lists b first, so records are
        ' kept sorted by onset.
        Assert.Equal({"b", "a"}, Program.Illnesses("たろう", Y))
        ' Button2 steps to the following record, a, so the save below overwrites it and the file
        ' keeps two records.
        form.Button2.PerformClick()
        Program.Enter(form, "はしか", New Date(Y, 3, 1))
        Assert.Equal({"b", "はしか"}, Program.Illnesses("たろう", Y))
    End Sub

    <Fact>
    Public Sub SaveWithoutNameRefusesAndWritesNothing()
        Dim folder = Program.NewFolder()
        Dim form = Program.Start()
        form.TextBox7.Text = "かぜ"
        Assert.Equal({"対象のフォルダを入力して下さい。"}, Program.Modals(Sub() form.Button3.PerformClick()))
        Assert.Empty(Directory.GetFileSystemEntries(folder, "*.txt", SearchOption.AllDirectories))
    End Sub

    <Fact>
    Public Sub BrowseStopsAtFirstAndLastAndTheCalendarFollows()
        Dim form = Program.StartWith(New Date(Y, 1, 10), New Date(Y, 2, 10))
        ' Button1 steps back and Button2 forward; a second press in the same direction shows the
        ' same record, because browsing stops at each end.
        For Each expected In {"a", "a", "b", "b"}
            If expected = "a" Then form.Button1.PerformClick() Else form.Button2.PerformClick()
            Assert.Equal(expected, form.TextBox7.Text)
            Assert.Equal(form.DateTimePicker1.Value.Date, form.MonthCalendar1.SelectionStart)
        Next
    End Sub

    <Fact>
    Public Sub CalendarDayLoadsItsYearAndTheLastRecordNotAfterIt()
        ' Two records fall in this month of last year, on the 5th and the 20th; c goes into this
        ' year's file.
        Dim form = Program.StartWith(New Date(Y - 1, Today.Month, 5), New Date(Y - 1, Today.Month, 20), New Date(Y, 1, 1))
        form.MonthCalendar1.SetDate(New Date(Y - 1, Today.Month, 10))
        ' The 10th has no record, so the latest record on or before it, a on the 5th, is loaded.
        Assert.Equal("a", form.TextBox7.Text)
        form.MonthCalendar1.SetDate(New Date(Y - 1, Today.Month, 20))
        Assert.Equal("b", form.TextBox7.Text)
        Assert.Equal(New Date(Y - 1, Today.Month, 20), form.DateTimePicker1.Value)
    End Sub

    <Fact>
    Public Sub BlankRecordStartsAfterTheYearsRecords()
        Dim form = Program.StartWith(New Date(Y, 1, 10), New Date(Y, 2, 10))
        form.RichTextBox1.Text = "熱"
        form.Button5.PerformClick()
        Assert.Equal("新規レコード", form.ToolStripStatusLabel1.Text)
        Assert.Equal({"", "", True}, {form.TextBox7.Text, form.RichTextBox1.Text, form.CheckBox1.Checked})
        Program.Enter(form, "c", New Date(Y, 3, 10))
        Assert.Equal({"a", "b", "c"}, Program.Illnesses("たろう", Y))
        ' Filled up to the 149 records that a year holds, the button makes no further record.
        Dim yearFile = Path.Combine("たろう", Y & ".txt")
        Dim lines = File.ReadAllLines(yearFile, Text.Encoding.GetEncoding("shift_jis"))
        ' After the file's first line, the next 15 lines form one record; 146 copies of it bring
        ' the year to 3 + 146 = 149 records.
        File.WriteAllLines(yearFile, lines.Concat(Enumerable.Repeat(lines.Skip(1).Take(15), 146).SelectMany(Function(record) record)), Text.Encoding.GetEncoding("shift_jis"))
        ' Picking a day of the year reloads the padded file into the form before the button is
        ' pressed again.
        form.MonthCalendar1.SetDate(New Date(Y, 1, 10))
        form.Button5.PerformClick()
        Assert.Equal(149, Program.Illnesses("たろう", Y).Length)
    End Sub

    <Fact>
    Public Sub NashiHidesTheDateAndIsSavedAndRestored()
        Dim form = Program.StartWith(New Date(Y, 1, 10), New Date(Y, 2, 10))
        form.CheckBox1.Checked = True
        Assert.False(form.DateTimePicker3.Visible)
        form.CheckBox1.Checked = False
        Assert.True(form.DateTimePicker3.Visible)
        form.CheckBox2.Checked = True
        ' Saves b with CheckBox1 clear and CheckBox2 checked; going to a and back then reloads b
        ' from the file.
        form.Button3.PerformClick()
        form.Button1.PerformClick()
        form.Button2.PerformClick()
        Assert.Equal({"b", "False", "True"}, {form.TextBox7.Text, form.CheckBox1.Checked.ToString, form.CheckBox2.Checked.ToString})
        Assert.Equal({True, False}, {form.DateTimePicker3.Visible, form.DateTimePicker4.Visible})
    End Sub

    <Fact>
    Public Sub MoveToAnotherYearLeavesTheOldYearAndDeletesItsEmptyFile()
        ' a is dated the 1st of this month and b noon today; other is one year and one month
        ' before today.
        Dim form = Program.StartWith(New Date(Y, Today.Month, 1), Today.AddHours(12))
        Dim other = Today.AddYears(-1).AddMonths(-1)
        Dim moved = {"対象のレコードを別の年に以降します。(元の年から削除します。)"}
        Assert.Equal(moved, Program.Modals(Sub() form.DateTimePicker1.Value = other))
        Assert.Equal({"a"}, Program.Illnesses("たろう", Y))
        Assert.Equal({"b"}, Program.Illnesses("たろう", other.Year))
        ' Loads a, which stayed in this year's file, so the next date change moves a.
        form.MonthCalendar1.SetDate(New Date(Y, Today.Month, 1))
        Assert.Equal("a", form.TextBox7.Text)
        Program.Modals(Sub() form.DateTimePicker1.Value = other.AddHours(1))
        ' Moving a out leaves this year's file with no records, and the file is deleted rather
        ' than kept empty.
        Assert.False(File.Exists(Path.Combine("たろう", Y & ".txt")))
        Assert.Equal({"b", "a"}, Program.Illnesses("たろう", other.Year))
        ' The same month of another year moves it as well.
        Assert.Equal(moved, Program.Modals(Sub() form.DateTimePicker1.Value = other.AddYears(1)))
        Assert.Equal({"b"}, Program.Illnesses("たろう", other.Year))
        Assert.Equal({"a"}, Program.Illnesses("たろう", other.Year + 1))
    End Sub
End Class
