Imports System.IO
Imports System.Reflection
Imports System.Text

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program as its own start does (My.Application's main form, shown so that Form1_Load
''' runs) in a working folder of the test's own, and closes the modal boxes that a step opens.
''' </summary>
Friend Class Program
    Inherits My.MyApplication

    ''' <summary>A new, empty working folder, made the current directory.</summary>
    Friend Shared Function NewFolder(Optional installed As Boolean = True) As String
        Dim folder = Path.Combine(Path.GetTempPath(), "byoureki-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Environment.CurrentDirectory = folder
        If installed Then File.WriteAllText("ESTART.ini", """E START アプリ""")
        Return folder
    End Function

    Friend Shared Function Start() As Form1
        My.Forms.Form1 = Nothing
        Dim app As New Program()
        app.OnCreateMainForm()
        app.MainForm.Show()
        Return CType(app.MainForm, Form1)
    End Function

    ''' <summary>
    ''' Runs a step and, while it waits on a modal box, records the box's text (a MsgBox's message,
    ''' or a form's name) and closes it: EStart through its own button, a MsgBox as OK would.
    ''' </summary>
    Friend Shared Function Modals(stepToRun As Action) As List(Of String)
        Dim seen As New List(Of String)
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                For Each box As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If Not box.Modal Then Continue For
                    If TypeOf box Is EStart Then
                        seen.Add(box.Name)
                        CType(box, EStart).Button1.PerformClick()
                    Else
                        seen.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
                        box.Close()
                    End If
                Next
            End Sub
        timer.Start()
        Try
            stepToRun()
        Finally
            timer.Dispose()
        End Try
        Return seen
    End Function

    ''' <summary>Types an illness and its onset date into the record on screen, then saves it.</summary>
    Friend Shared Function Enter(form As Form1, illness As String, onset As Date) As List(Of String)
        form.TextBox7.Text = illness
        Dim seen = Modals(Sub() form.DateTimePicker1.Value = onset)
        form.Button3.PerformClick()
        Return seen
    End Function

    ''' <summary>
    ''' Starts in a new folder and saves, under the name たろう, one record for each onset date:
    ''' the start's blank record first, then one blank record (空白に戻す。) each, named a, b, c...
    ''' </summary>
    Friend Shared Function StartWith(ParamArray onsets As Date()) As Form1
        NewFolder()
        Dim form = Start()
        form.TextBox6.Text = "たろう"
        For i = 0 To onsets.Length - 1
            If i > 0 Then form.Button5.PerformClick()
            Enter(form, ChrW(AscW("a"c) + i), onsets(i))
        Next
        Return form
    End Function

    ''' <summary>The illnesses in NAME/YEAR.txt, read as Shift_JIS, in the order of the file.</summary>
    Friend Shared Function Illnesses(name As String, year As Integer) As String()
        Dim lines = File.ReadAllLines(Path.Combine(name, year & ".txt"), Encoding.GetEncoding("shift_jis"))
        Return Enumerable.Range(0, lines.Length).Where(Function(i) lines(i) = "★START★").Select(Function(i) lines(i - 9)).ToArray()
    End Function
End Class
