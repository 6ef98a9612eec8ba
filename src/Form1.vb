Public Class Form1
    ''' <summary>
    ''' Slot 0 is a working slot: after load it holds the last-session snapshot, and later it keeps
    ''' the previous onset date and a delete flag for CBtton; slots 1 to CDATAintMAX hold the
    ''' records of one year sorted by onset. A read stops at slot 149, so slot 150 can at most
    ''' receive the empty end sentinel.
    ''' </summary>
    Public PTodayDATA(150) As TodayDATA '1日分の内容保持(記録のページ保持)
    ''' <summary>
    ''' Each field holds one line of a record as text, in the order the lines appear in the files;
    ''' the check box fields hold "True" or "False".
    ''' </summary>
    Structure TodayDATA
        ' ぼくの、わたしの名前
        ' ぼくの、わたしの名前をフォルダ名にする。その中に年の名付けたテキストファイルを作成し、
        ' その年の日付の情報が記録されている。保存時にファイルが存在しない場合は自動作成。
        ' それ以外の場合は開いたファイルのみの情報（まず開く）をクリアし日付ごとに全ファイルを再記録。
        Public TBox6 As String     ' ぼくの、わたしの名前：
        Public DTimePicker6 As String    '最終入力日付：
        ''' <summary>
        ''' Stands for the blank third line of a record; it is always set to "" and the readers skip
        ''' that line.
        ''' </summary>
        Public none As String

        Public TBox7 As String     ' 病名：
        Public DTimePicker1 As String    '病気になったであろう日：&マンスリーカレンダー選択年月一覧
        Public DTimePicker2 As String    '病気が治ったであろう日：
        Public CBox1 As String           '□なし
        Public DTimePicker3 As String    '注射を打った日(予防接種含む)：
        Public CBox2 As String           '□なし
        Public DTimePicker4 As String    '薬を飲み始めた日：
        Public CBox3 As String           '□なし
        Public DTimePicker5 As String    '手術をした日：
        Public FStart As String          '開始フラグ
        Public RTextBox1 As String       '病気になった理由、感想等：
        ''' <summary>
        ''' Besides mirroring the closing marker, this acts as an in-memory flag: only slots holding
        ''' "★END★" are written back to a year file, while "" marks either the slot just past the
        ''' last record or a record dropped from the year being written.
        ''' </summary>
        Public FEnd As String            '終了フラグ
    End Structure
    ''' <summary>
    ''' Index of the record shown in the form; it is 0 straight after load, when the form shows the
    ''' slot 0 snapshot.
    ''' </summary>
    Public CDATAint As Integer = 1            '今参照しているデータ
    ''' <summary>
    ''' Number of records loaded from the current year file, or one more than that while a new
    ''' record is being filed, so the new one has a slot at the end.
    ''' </summary>
    Public CDATAintMAX As Integer = 1         '今個数
    ''' <summary>
    ''' "Change" marks an unsaved edit; CBtton writes the year file only when this is "Change" after
    ''' its sort, and resets it to "" before returning.
    ''' </summary>
    Public CDATACge As String = ""            '保存時のフラグ
    ''' <summary>
    ''' Reads the first field of ESTART.ini and shows the EStart dialog modally unless it equals the
    ''' expected text, returning "Install" or "Not"; Form1_Load ignores the return value.
    ''' </summary>
    Private Function ESTARTF() As String
        ESTARTF = ""
        Dim temp As Integer = FreeFile()        'ファイルの番号(FileNumber)として未使用の番号を取得
        Dim CInput As String = ""
        On Error GoTo errfunc
        FileOpen(temp, "ESTART.ini", OpenMode.Input)          'テキストを読み込む準備をする。
        'ファイルから1行読み込む
        Input(temp, CInput)
        If CInput <> "E START アプリ" Then
            Dim myFormE = New EStart
            myFormE.ShowDialog()                '任意のフォームを表示する。
            ESTARTF = "Install"
        Else
            ESTARTF = "Not"
        End If
        FileClose(temp)                         '使ったファイルを閉じる。
        Exit Function                           '関数即終了
        'エラーの場合の処理
errfunc:
        ' Errors above land here; the file number is closed and Resume Next continues with the
        ' statement after the one that failed.
        FileClose(temp)                         '開いているファイルを道連れに
        Resume Next                             '次の行から再開
    End Function

    ''' <summary>
    ''' Restores the last session: with no snapshot file a default record is built in slot 0,
    ''' otherwise the snapshot is read into slot 0 and pushed into the controls; either way
    ''' CBtton(False) then loads the file for the onset picker's year.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error GoTo errfunc
        ESTARTF()
        MonthCalendar1.TodayDate = Date.Now
        ' The snapshot goes into slot 0, and CDATAint stays 0 until CBtton or a navigation button
        ' moves it, which also lets CBtton accept an empty name on this first call.
        CDATAint = 0
        If System.IO.File.Exists(".\ぼくの、わたしの名前.txt") = False Then
            '新規

            ToolStripStatusLabel1.Text = "新規レコード"
            'ぼくの、わたしの名前
            PTodayDATA(CDATAint).TBox6 = TextBox6.Text
            PTodayDATA(CDATAint).DTimePicker6 = Date.Now
            PTodayDATA(CDATAint).none = ""
            '病名
            PTodayDATA(CDATAint).TBox7 = TextBox7.Text
            '病気になったかもしれない日
            PTodayDATA(CDATAint).DTimePicker1 = Date.Now
            '病気が治ったであろう日
            PTodayDATA(CDATAint).DTimePicker2 = Date.Now


            '□なし
            PTodayDATA(CDATAint).CBox1 = True
            '注射を打った日(予防接種含む)
            PTodayDATA(CDATAint).DTimePicker3 = Date.Now

            '□なし
            PTodayDATA(CDATAint).CBox2 = True
            '薬を飲み始めた日
            PTodayDATA(CDATAint).DTimePicker4 = Date.Now

            '□なし
            PTodayDATA(CDATAint).CBox3 = True
            '手術をした日
            PTodayDATA(CDATAint).DTimePicker5 = Date.Now

            '開始フラグ
            PTodayDATA(CDATAint).FStart = "★START★"
            '病気になった理由や感想等
            PTodayDATA(CDATAint).RTextBox1 = ""
            '終了フラグ
            PTodayDATA(CDATAint).FEnd = "★END★"
            ' Button5 checks the FEnd of the slot after the last record when it decides whether to
            ' reuse a slot.
            PTodayDATA(CDATAint + 1).FEnd = "" '次のコントロールで問題が発生する事を予防する。

            ' CBtton(False) takes the year from the onset picker, not from the calendar.
            CBtton(False)
            Exit Sub
        Else
            '既存

            '最後のPTodayDATAの記録を取り出すのみ
            Using sr1 As New System.IO.StreamReader(
            ".\ぼくの、わたしの名前.txt", System.Text.Encoding.GetEncoding("shift_jis"))
                'テキストをすべて取り出し
                '以下FileInputの遅さの回避、入力された文字列はすべて1行ずつ入っている決まりの為。

                PTodayDATA(CDATAint).TBox6 = sr1.ReadLine()
                PTodayDATA(CDATAint).DTimePicker6 = sr1.ReadLine()
                PTodayDATA(CDATAint).none = ""

                ' Discards the blank third line; the snapshot has no header line, unlike the year
                ' files, so reading started straight at the name.
                sr1.ReadLine()
                PTodayDATA(CDATAint).TBox7 = sr1.ReadLine()
                PTodayDATA(CDATAint).DTimePicker1 = sr1.ReadLine()
                PTodayDATA(CDATAint).DTimePicker2 = sr1.ReadLine()

                ' Check box state comes back as the text "True" or "False" that the Boolean values
                ' were written as.
                PTodayDATA(CDATAint).CBox1 = sr1.ReadLine()
                PTodayDATA(CDATAint).DTimePicker3 = sr1.ReadLine()
                PTodayDATA(CDATAint).CBox2 = sr1.ReadLine()
                PTodayDATA(CDATAint).DTimePicker4 = sr1.ReadLine()
                PTodayDATA(CDATAint).CBox3 = sr1.ReadLine()
                PTodayDATA(CDATAint).DTimePicker5 = sr1.ReadLine()

                PTodayDATA(CDATAint).FStart = sr1.ReadLine()
                PTodayDATA(CDATAint).RTextBox1 = ""
                '空白行は読み込まない。
                Do
                    Dim ColRTextBox1 As String = sr1.ReadLine()
                    ' End of file also closes the free text, so a missing end marker does not stop
                    ' the load.
                    If ColRTextBox1 Is Nothing Or ColRTextBox1 = "★END★" Then
                        ' While slot 0's FEnd is "" and the status is "年変更", CBtton deletes the
                        ' old year's file; CBtton sets it back to "★END★" when it returns.
                        PTodayDATA(CDATAint).FEnd = ""
                        Exit Do
                    End If
                    ' Free-text lines are joined with vbLf and blank lines are dropped, leading
                    ' ones included; for example the lines "a", "" and "b" become "a" & vbLf &
                    ' "b".
                    If PTodayDATA(CDATAint).RTextBox1 = "" Then
                        PTodayDATA(CDATAint).RTextBox1 = ColRTextBox1
                    Else
                        If ColRTextBox1 <> "" Then
                            PTodayDATA(CDATAint).RTextBox1 = PTodayDATA(CDATAint).RTextBox1 & vbLf & ColRTextBox1
                        End If
                    End If
                Loop

            End Using

            '仮の使用
            Dim LastInputDate As Date = Today
            Dim OnsetDate As Date = Today
            Dim CureDate As Date = Today
            Dim InjectionDate As Date = Today
            Dim MedicineDate As Date = Today
            Dim SurgeryDate As Date = Today
            ' Parsing goes through local Date variables because the pickers need Date values while
            ' the slot holds text.
            Date.TryParse(PTodayDATA(CDATAint).DTimePicker6, LastInputDate)
            Date.TryParse(PTodayDATA(CDATAint).DTimePicker1, OnsetDate)
            Date.TryParse(PTodayDATA(CDATAint).DTimePicker2, CureDate)
            Date.TryParse(PTodayDATA(CDATAint).DTimePicker3, InjectionDate)
            Date.TryParse(PTodayDATA(CDATAint).DTimePicker4, MedicineDate)
            Date.TryParse(PTodayDATA(CDATAint).DTimePicker5, SurgeryDate)

            'ぼくの、わたしの名前
            TextBox6.Text = PTodayDATA(CDATAint).TBox6
            ' Setting the controls raises their change handlers, which compare against slot 0
            ' holding the text just read.
            DateTimePicker6.Value = LastInputDate

            '病名
            TextBox7.Text = PTodayDATA(CDATAint).TBox7
            '病気になったかもしれない日
            DateTimePicker1.Value = OnsetDate
            '病気が治ったであろう日
            DateTimePicker2.Value = CureDate

            If PTodayDATA(CDATAint).CBox1 = "True" Then
                CheckBox1.Checked = True
            Else
                CheckBox1.Checked = False
            End If

            '注射を打った日(予防接種含む)
            DateTimePicker3.Value = InjectionDate

            If PTodayDATA(CDATAint).CBox2 = "True" Then
                CheckBox2.Checked = True
            Else
                CheckBox2.Checked = False
            End If

            '薬を飲み始めた日
            DateTimePicker4.Value = MedicineDate

            If PTodayDATA(CDATAint).CBox3 = "True" Then
                CheckBox3.Checked = True
            Else
                CheckBox3.Checked = False
            End If

            '手術をした日
            DateTimePicker5.Value = SurgeryDate

            '病気になった理由や感想等
            RichTextBox1.Text = PTodayDATA(CDATAint).RTextBox1

            ' With the status at "新規レコード", the CBtton call below keeps a spare slot after the
            ' loaded year's records only when an edit is already pending.
            ToolStripStatusLabel1.Text = "新規レコード"
            CBtton(False)
            Exit Sub
        End If
' A failing statement in Form1_Load shows its error number here, and execution resumes after it,
' so loading carries on with the remaining steps.
errfunc:
        '万が一エラーが発生した場合に表示
        MsgBox(Err.Number)
        Resume Next '次の行から再開
    End Sub

    ''' <summary>
    ''' Fires when the user picks a date and also when code sets the selection; the status checks
    ''' skip the programmatic cases set by the navigation buttons and by this handler itself.
    ''' </summary>
    Private Sub MonthCalendar1_DateChanged(sender As Object, e As DateRangeEventArgs) Handles MonthCalendar1.DateChanged
        If ToolStripStatusLabel1.Text <> "データ一つ前へ" And ToolStripStatusLabel1.Text <> "データ一つ後へ" And ToolStripStatusLabel1.Text <> "マンスリーカレンダー変更" Then
            ToolStripStatusLabel1.Text = "マンスリーカレンダー変更"
            ' CSecDate(True) loads the file for the selected year and points CDATAint at the last
            ' record whose onset is on or before the selected date.
            CSecDate(True)
            ' If that record's onset is in the selected year and month, the selection snaps to it;
            ' e.g. with records on 2024/02/10 and 2024/03/15, clicking 2024/03/20 picks the 03/15
            ' record and moves the selection there, while 2024/03/02 picks 02/10 and leaves the
            ' selection alone.
            If MonthCalendar1.SelectionStart.Year = CDate(PTodayDATA(CDATAint).DTimePicker1).Year And MonthCalendar1.SelectionStart.Month = CDate(PTodayDATA(CDATAint).DTimePicker1).Month Then
                ' The status still reads "マンスリーカレンダー変更" here, so the DateChanged raised by these
                ' two assignments is ignored.
                MonthCalendar1.SelectionStart = PTodayDATA(CDATAint).DTimePicker1
                MonthCalendar1.SelectionEnd = PTodayDATA(CDATAint).DTimePicker1
            End If
            ToolStripStatusLabel1.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' The "none" box is compared as text against the stored "True"/"False", and while checked it
    ''' hides the injection date picker.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        If PTodayDATA(CDATAint).CBox1 <> CheckBox1.Checked.ToString Then
            'チェックされた場合
            CDATACge = "Change"
        End If
        If CheckBox1.Checked = True Then
            DateTimePicker3.Visible = False
        Else
            DateTimePicker3.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as CheckBox1, for the medicine date picker.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox2.CheckedChanged
        If PTodayDATA(CDATAint).CBox2 <> CheckBox2.Checked.ToString Then
            'チェックされた場合
            CDATACge = "Change"
        End If
        If CheckBox2.Checked = True Then
            DateTimePicker4.Visible = False
        Else
            DateTimePicker4.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as CheckBox1, for the surgery date picker.
    ''' </summary>
    Private Sub CheckBox3_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox3.CheckedChanged
        If PTodayDATA(CDATAint).CBox3 <> CheckBox3.Checked.ToString Then
            'チェックされた場合
            CDATACge = "Change"
        End If
        If CheckBox3.Checked = True Then
            DateTimePicker5.Visible = False
        Else
            DateTimePicker5.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Saves the form: with the edit marked and the status cleared, or left at "新規レコード" for a new
    ''' record, CBtton copies the form into the current slot, sorts and rewrites the year file.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        CDATACge = "Change"
        If ToolStripStatusLabel1.Text <> "新規レコード" Then
            ToolStripStatusLabel1.Text = ""
        End If
        CBtton(False)
        ' Cleared here too, since CBtton only clears it after writing at least one record.
        ToolStripStatusLabel1.Text = ""
    End Sub

    ''' <summary>
    ''' Steps to the previous record of the year and stops at the first; CBtton(True) takes the year
    ''' from the calendar.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Straight after load CDATAint is 0, the snapshot slot, so stepping starts from the last
        ' record.
        If CDATAint = 0 Then CDATAint = CDATAintMAX
        ' With a new record pending, CBtton runs while the status still says "新規レコード", so a
        ' pending edit is filed first; otherwise the status is set first and CBtton treats the
        ' call as navigation, without copying the form into the slot.
        If ToolStripStatusLabel1.Text = "新規レコード" Then
            CBtton(True)
            ToolStripStatusLabel1.Text = "データ一つ前へ"
        Else
            ToolStripStatusLabel1.Text = "データ一つ前へ"
            CBtton(True)
        End If
        'マンスリー変更
        If MonthCalendar1.SelectionStart.Year = CDate(PTodayDATA(0).DTimePicker1).Year Then
        Else
            ' Runs only when the calendar's year differs from slot 0's onset year: that year's
            ' file is loaded and slot 0 is re-anchored to the current record's onset in the fixed
            ' layout.
            CSecDate(True)
            PTodayDATA(0).DTimePicker1 = Format(CDate(PTodayDATA(CDATAint).DTimePicker1), "yyyy/MM/dd HH:mm:ss")
        End If
        ' No wrap-around: at slot 1 the index stays 1.
        If CDATAint > 1 Then CDATAint = CDATAint - 1
        ' Setting the selection raises DateChanged, which ignores it because of the "データ一つ前へ"
        ' status.
        MonthCalendar1.SelectionStart = PTodayDATA(CDATAint).DTimePicker1
        MonthCalendar1.SelectionEnd = PTodayDATA(CDATAint).DTimePicker1
        ' CSecDate(False) runs CBtton(False) and then pushes slot CDATAint into the controls.
        CSecDate(False)
    End Sub

    ''' <summary>
    ''' Mirror of Button1 stepping forward, stopping at the last record; an index past CDATAintMAX
    ''' restarts from 1.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If CDATAint > CDATAintMAX Then CDATAint = 1
        If ToolStripStatusLabel1.Text = "新規レコード" Then
            CBtton(True)
            ToolStripStatusLabel1.Text = "データ一つ後へ"
        Else
            ToolStripStatusLabel1.Text = "データ一つ後へ"
            CBtton(True)
        End If
        'マンスリー変更
        If MonthCalendar1.SelectionStart.Year = CDate(PTodayDATA(0).DTimePicker1).Year Then
        Else
            CSecDate(True)
            PTodayDATA(0).DTimePicker1 = Format(CDate(PTodayDATA(CDATAint).DTimePicker1), "yyyy/MM/dd HH:mm:ss")
        End If
        If CDATAint < CDATAintMAX Then CDATAint = CDATAint + 1
        MonthCalendar1.SelectionStart = PTodayDATA(CDATAint).DTimePicker1
        MonthCalendar1.SelectionEnd = PTodayDATA(CDATAint).DTimePicker1
        CSecDate(False)
    End Sub

    ''' <summary>
    ''' Writes the form as the session snapshot that Form1_Load reads back, in the year-file record
    ''' layout without its header line, then End stops the program at once; no year file is written
    ''' here.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim Fnames As String = ".\ぼくの、わたしの名前.txt"
        Using writer As New System.IO.StreamWriter(Fnames, False,
                   System.Text.Encoding.GetEncoding("shift_jis"))
            writer.WriteLine(TextBox6.Text)
            writer.WriteLine(DateTimePicker6.Value)
            writer.WriteLine("")
            writer.WriteLine(TextBox7.Text)
            ' Only the onset date is written in the zero-padded layout that the text comparisons
            ' for sorting and lookup depend on; the other dates use the default Date text.
            writer.WriteLine(Format(DateTimePicker1.Value, "yyyy/MM/dd HH:mm:ss"))
            writer.WriteLine(DateTimePicker2.Value)

            writer.WriteLine(CheckBox1.Checked)
            writer.WriteLine(DateTimePicker3.Value)
            writer.WriteLine(CheckBox2.Checked)
            writer.WriteLine(DateTimePicker4.Value)
            writer.WriteLine(CheckBox3.Checked)
            writer.WriteLine(DateTimePicker5.Value)

            writer.WriteLine("★START★")

            writer.WriteLine(RichTextBox1.Text)

            writer.WriteLine("★END★")
        End Using
        End
    End Sub

    ''' <summary>
    ''' A new name means another folder, so the edit is flagged as a new record and slot 0's onset
    ''' is re-anchored in the fixed layout, giving CBtton's old-year logic the current record as its
    ''' start.
    ''' </summary>
    Private Sub TextBox6_TextChanged(sender As Object, e As EventArgs) Handles TextBox6.TextChanged
        If PTodayDATA(CDATAint).TBox6 <> TextBox6.Text Then
            'テキストが変化している場合
            CDATACge = "Change"
            ToolStripStatusLabel1.Text = "新規レコード"
            PTodayDATA(0).DTimePicker1 = Format(CDate(PTodayDATA(CDATAint).DTimePicker1), "yyyy/MM/dd HH:mm:ss")
        End If
    End Sub

    ''' <summary>
    ''' These picker handlers compare the default text of the picker's value with the stored text
    ''' and only flag a change.
    ''' </summary>
    Private Sub DateTimePicker6_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker6.ValueChanged
        If PTodayDATA(CDATAint).DTimePicker6 <> DateTimePicker6.Value.ToString Then
            'テキストが変化している場合
            CDATACge = "Change"
        End If
    End Sub

    Private Sub TextBox7_TextChanged(sender As Object, e As EventArgs) Handles TextBox7.TextChanged
        If PTodayDATA(CDATAint).TBox7 <> TextBox7.Text Then
            'テキストが変化している場合
            CDATACge = "Change"
        End If
    End Sub

    ''' <summary>
    ''' The onset date is the key: its year picks the file and its full text orders the records. A
    ''' change within the same year only flags the edit, while a change of year moves the record
    ''' from the old year's file into the new year's.
    ''' </summary>
    Private Sub DateTimePicker1_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker1.ValueChanged
        Dim SavedStatus As String = ToolStripStatusLabel1.Text
        ' The year-move path is taken whenever the year differs from the record's. For example,
        ' 2023/05/10 to 2024/05/20 moves the record.
        If DateTimePicker1.Value.Date <> CDate(PTodayDATA(CDATAint).DTimePicker1).Date Then
            'マンスリーカレンダー：DateのYearとMonth単位の為1日単位にしている。
            '年変更が起きた日   ：データであるCDATAintMAXの1つ目の時はその時点での年月日を残さない。
            '更新がある度   CDATAintMAX = の更新をする必要がある。
            '年変更に関する追記
            If Not (DateTimePicker1.Value.Year = CDate(PTodayDATA(CDATAint).DTimePicker1).Year) And ToolStripStatusLabel1.Text <> "年変更" Then
                'DateTimePicker1の値と選択されたデータの値が異なっている場合
                'CDATAintの値が全てのデータを残す作りではない為、
                PTodayDATA(0).DTimePicker1 = PTodayDATA(CDATAint).DTimePicker1
                ' Slot 0 now holds the old onset, so CBtton's old year is the one being left; when
                ' that year held just this one record, clearing slot 0's FEnd lets CBtton delete
                ' its file outright.
                If CDATAintMAX = 1 And ToolStripStatusLabel1.Text <> "年変更" And ToolStripStatusLabel1.Text <> "新規レコード" Then
                    PTodayDATA(0).FEnd = ""
                End If
                CDATACge = ""
                ToolStripStatusLabel1.Text = "年変更"
                ' Marks the moved record as not belonging to the old year; after the form is
                ' copied back into the slot, CBtton's year filter clears it again.
                PTodayDATA(CDATAint).FEnd = ""
                MsgBox("対象のレコードを別の年に以降します。(元の年から削除します。)")
                ' First pass, in "年変更" mode: CBtton reads no file, keeps the records in memory,
                ' drops those whose year differs from slot 0's and rewrites or deletes the old
                ' year's file.
                CBtton(False)
                ' Second pass files the record as a new one in its new year: with CDATACge
                ' "Change" and the status "新規レコード", CBtton reads the new year's file and keeps a
                ' spare end slot for it, or seeds slot 1 when that file does not exist.
                CDATAint = CDATAintMAX
                CDATACge = "Change"
                ToolStripStatusLabel1.Text = "新規レコード"
                CBtton(False)
                SavedStatus = ""
            End If
            ' For a same-year change the status from before the edit is restored; after a year
            ' move it ends as "".
            ToolStripStatusLabel1.Text = SavedStatus
            CDATACge = "Change"
        End If
    End Sub

    Private Sub DateTimePicker2_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker2.ValueChanged
        If PTodayDATA(CDATAint).DTimePicker2 <> DateTimePicker2.Value.ToString Then
            'テキストが変化している場合
            CDATACge = "Change"
        End If
    End Sub

    Private Sub DateTimePicker3_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker3.ValueChanged
        If PTodayDATA(CDATAint).DTimePicker3 <> DateTimePicker3.Value.ToString Then
            'テキストが変化している場合
            CDATACge = "Change"
        End If
    End Sub

    Private Sub DateTimePicker4_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker4.ValueChanged
        If PTodayDATA(CDATAint).DTimePicker4 <> DateTimePicker4.Value.ToString Then
            'テキストが変化している場合
            CDATACge = "Change"
        End If
    End Sub

    Private Sub DateTimePicker5_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker5.ValueChanged
        If PTodayDATA(CDATAint).DTimePicker5 <> DateTimePicker5.Value.ToString Then
            'テキストが変化している場合
            CDATACge = "Change"
        End If
    End Sub

    Private Sub RichTextBox1_TextChanged(sender As Object, e As EventArgs) Handles RichTextBox1.TextChanged
        If PTodayDATA(CDATAint).RTextBox1 <> RichTextBox1.Text Then
            'テキストが変化している場合
            CDATACge = "Change"
        End If
    End Sub

    ''' <summary>
    ''' Keeps one year's records in step between memory and its file. chg True takes the year from
    ''' the calendar and False from the onset picker, while the status label selects the mode: "年変更"
    ''' rewrites the old year without reading, the navigation states read without copying the form,
    ''' and "新規レコード" with a pending edit appends the form in a new slot.
    ''' </summary>
    Private Sub CBtton(chg As Boolean)

        On Error GoTo errfunc
        ' An empty name is accepted only while CDATAint is 0, as it is straight after load.
        If TextBox6.Text = String.Empty And CDATAint <> 0 Then
            MsgBox("対象のフォルダを入力して下さい。")
            Exit Sub
        End If

        ' Each name gets its own folder beside the program, created on first use.
        Dim newPath As String = ".\" & TextBox6.Text
        If Not System.IO.Directory.Exists(newPath) Then
            System.IO.Directory.CreateDirectory(newPath)
        End If

        '年ごとファイル変更なし保存
        Dim OldYear As Integer
        ' Slot 0's onset gives the year that a moved record is leaving.
        OldYear = CDate(PTodayDATA(0).DTimePicker1).Year
        Dim OldNmf As String = ".\" & TextBox6.Text & "\" & OldYear & ".txt"
        ' The old year's file is deleted only in "年変更" mode and only while slot 0's FEnd is "".
        If PTodayDATA(0).FEnd = "" And ToolStripStatusLabel1.Text = "年変更" And System.IO.File.Exists(OldNmf) = True Then
            System.IO.File.Delete(OldNmf)
        End If

        '分岐より前に入力されたDateTimePicker1.Value.Yearでファイルを比較する
        Dim ReadYear As Integer = DateTimePicker1.Value.Year
        If chg = True Then '変化がある場合マンスリーカレンダー優先
            ReadYear = MonthCalendar1.SelectionStart.Year
        End If
        ' The file is named by the year, e.g. a name box holding ABC and the year 2024 give
        ' .\ABC\2024.txt.
        Dim NFnames As String = ".\" & TextBox6.Text & "\" & ReadYear & ".txt"
        ' In "年変更" mode no file is read, so the records already in memory for the old year are the
        ' ones rewritten.
        If System.IO.File.Exists(NFnames) = True And ToolStripStatusLabel1.Text <> "年変更" Then
            '既存。年入力後、そのファイルが存在する場合
            '選択している年の全データの取り込み
            CDATAintMAX = 0
            ' Slot 1 is reset first, so an empty file leaves it with today's date and no end
            ' marker rather than an old record.
            PTodayDATA(1).DTimePicker1 = Today
            PTodayDATA(1).FEnd = ""

            Using sr As New System.IO.StreamReader(
            NFnames, System.Text.Encoding.GetEncoding("shift_jis"))
                Do
                    ' The count is raised before each read, so it ends one past the number of
                    ' records read; e.g. three records leave it at 4.
                    CDATAintMAX += 1
                    Dim Colt As String = sr.ReadLine()
                    ' At most 149 records are read; any further ones in the file are ignored.
                    If Colt Is Nothing Or CDATAintMAX >= 150 Then Exit Do
                    ' A year file begins with the header line written with it, so the first record
                    ' needs one more read.
                    If CDATAintMAX = 1 Then Colt = sr.ReadLine()
                    PTodayDATA(CDATAintMAX).TBox6 = Colt
                    PTodayDATA(CDATAintMAX).DTimePicker6 = sr.ReadLine()
                    ' Skips the blank third line.
                    sr.ReadLine()
                    PTodayDATA(CDATAintMAX).TBox7 = sr.ReadLine()
                    PTodayDATA(CDATAintMAX).DTimePicker1 = sr.ReadLine()
                    PTodayDATA(CDATAintMAX).DTimePicker2 = sr.ReadLine()

                    PTodayDATA(CDATAintMAX).CBox1 = sr.ReadLine()
                    PTodayDATA(CDATAintMAX).DTimePicker3 = sr.ReadLine()
                    PTodayDATA(CDATAintMAX).CBox2 = sr.ReadLine()
                    PTodayDATA(CDATAintMAX).DTimePicker4 = sr.ReadLine()
                    PTodayDATA(CDATAintMAX).CBox3 = sr.ReadLine()
                    PTodayDATA(CDATAintMAX).DTimePicker5 = sr.ReadLine()

                    PTodayDATA(CDATAintMAX).FStart = sr.ReadLine()
                    PTodayDATA(CDATAintMAX).RTextBox1 = ""

                    Do
                        Dim ColRTextBox1 As String = sr.ReadLine()
                        If ColRTextBox1 Is Nothing Or ColRTextBox1 = "★END★" Then
                            ' Each record read is marked for writing, and the next slot gets the
                            ' empty end sentinel.
                            PTodayDATA(CDATAintMAX).FEnd = "★END★"
                            PTodayDATA(CDATAintMAX + 1).FEnd = ""
                            Exit Do
                        End If
                        ' Same joining as Form1_Load: blank lines are dropped and the rest are
                        ' joined with vbLf.
                        If PTodayDATA(CDATAintMAX).RTextBox1 = "" Then
                            PTodayDATA(CDATAintMAX).RTextBox1 = ColRTextBox1
                        Else
                            If ColRTextBox1 <> "" Then
                                PTodayDATA(CDATAintMAX).RTextBox1 = PTodayDATA(CDATAintMAX).RTextBox1 & vbLf & ColRTextBox1
                            End If
                        End If
                    Loop

                Loop
            End Using
            '要素数の作成
            If CDATACge <> "Change" Or ToolStripStatusLabel1.Text <> "新規レコード" Then
                ' Normally the count is brought back to the number of records read.
                CDATAintMAX -= 1
            Else
                ' With a pending edit under "新規レコード", the spare slot past the last record is kept
                ' and made current; e.g. three records leave CDATAint and CDATAintMAX at 4 for the
                ' new record.
                CDATAint = CDATAintMAX
            End If
        Else
            '新規作成又は別の年の記録を作る際の記録
            '以前の年のデータがあり得る場合の要素数判別
            If ToolStripStatusLabel1.Text <> "年変更" Then
                ' No file for this year: the form becomes the only record, in slot 1.
                CDATAintMAX = 1
                CDATAint = 1
                'ぼくの、わたしの名前
                PTodayDATA(CDATAint).TBox6 = TextBox6.Text
                PTodayDATA(CDATAint).DTimePicker6 = DateTimePicker6.Value
                PTodayDATA(CDATAint).none = ""

                '病名
                PTodayDATA(CDATAint).TBox7 = TextBox7.Text
                '病気になったかもしれない日
                PTodayDATA(CDATAint).DTimePicker1 = DateTimePicker1.Value
                '病気が治ったであろう日
                PTodayDATA(CDATAint).DTimePicker2 = DateTimePicker2.Value

                '□なし
                PTodayDATA(CDATAint).CBox1 = CheckBox1.Checked
                '注射を打った日(予防接種含む)
                PTodayDATA(CDATAint).DTimePicker3 = DateTimePicker3.Value

                '□なし
                PTodayDATA(CDATAint).CBox2 = CheckBox2.Checked
                '薬を飲み始めた日
                PTodayDATA(CDATAint).DTimePicker4 = DateTimePicker4.Value

                '□なし
                PTodayDATA(CDATAint).CBox3 = CheckBox3.Checked
                '手術をした日
                PTodayDATA(CDATAint).DTimePicker5 = DateTimePicker5.Value


                '開始フラグ
                PTodayDATA(CDATAint).FStart = "★START★"
                '病気になった理由、感想等⇒からの追加項目
                PTodayDATA(CDATAint).RTextBox1 = RichTextBox1.Text
                '終了フラグ
                PTodayDATA(CDATAint).FEnd = "★END★"
            End If
        End If

        '指定された日付以外の他年の記録を読み込む。指定された年の記録を任意の箇所にする。
        If CDATACge = "Change" And ToolStripStatusLabel1.Text <> "データ一つ前へ" And ToolStripStatusLabel1.Text <> "データ一つ後へ" And ToolStripStatusLabel1.Text <> "マンスリーカレンダー変更" Or ToolStripStatusLabel1.Text = "" Or ToolStripStatusLabel1.Text = "年変更" Then
            ' Copies the form into the current slot when an edit is pending outside navigation, or
            ' whenever the status is "" or "年変更"; And binds tighter than Or, so those two status
            ' tests apply whatever CDATACge holds.
            PTodayDATA(CDATAint).TBox6 = TextBox6.Text
            PTodayDATA(CDATAint).DTimePicker6 = DateTimePicker6.Value
            PTodayDATA(CDATAint).none = ""
            PTodayDATA(CDATAint).TBox7 = TextBox7.Text
            PTodayDATA(CDATAint).DTimePicker1 = DateTimePicker1.Value
            PTodayDATA(CDATAint).DTimePicker2 = DateTimePicker2.Value
            PTodayDATA(CDATAint).CBox1 = CheckBox1.Checked
            PTodayDATA(CDATAint).DTimePicker3 = DateTimePicker3.Value
            PTodayDATA(CDATAint).CBox2 = CheckBox2.Checked
            PTodayDATA(CDATAint).DTimePicker4 = DateTimePicker4.Value
            PTodayDATA(CDATAint).CBox3 = CheckBox3.Checked
            PTodayDATA(CDATAint).DTimePicker5 = DateTimePicker5.Value
            PTodayDATA(CDATAint).FStart = "★START★"
            PTodayDATA(CDATAint).RTextBox1 = RichTextBox1.Text
            PTodayDATA(CDATAint).FEnd = "★END★"
        End If

        '年ごとの記録の大中小分けの記録入れ替えプログラム
        '同年月日を心配せず後から入力された物を先に保持
        'CDATACge が Changeの時のみ最終にCDATAintMAX要素数に法って並び変える。
        Dim cnt1 As Integer = 1
        Dim cnt2 As Integer = 1
        Dim rnt As Integer = 1
        ' Swap buffer for the sort below; its fields are blanked first.
        Dim PTodayDATArep As TodayDATA
        PTodayDATArep.TBox6 = ""
        PTodayDATArep.DTimePicker6 = ""
        PTodayDATArep.none = ""
        PTodayDATArep.TBox7 = ""
        PTodayDATArep.DTimePicker1 = ""
        PTodayDATArep.DTimePicker2 = ""

        PTodayDATArep.CBox1 = ""
        PTodayDATArep.DTimePicker3 = ""
        PTodayDATArep.CBox2 = ""
        PTodayDATArep.DTimePicker4 = ""
        PTodayDATArep.CBox3 = ""
        PTodayDATArep.DTimePicker5 = ""

        PTodayDATArep.FStart = ""
        PTodayDATArep.RTextBox1 = ""
        PTodayDATArep.FEnd = ""

        cnt1 = cnt2
        ' Passes over slots 1 to CDATAintMAX: each slot first goes through the year filter, then a
        ' backward pass from that slot down to slot 2 swaps every adjacent pair whose onset text
        ' is out of order.
        Do
            If cnt2 > CDATAintMAX Then Exit Do
            ' Year filter: in "年変更" mode, records whose onset year differs from slot 0's old year
            ' lose their end marker and are not written.
            If chg = False And CDate(PTodayDATA(cnt2).DTimePicker1).Year <> CDate(PTodayDATA(0).DTimePicker1).Year And ToolStripStatusLabel1.Text = "年変更" Then
                PTodayDATA(cnt2).FEnd = ""
                CDATACge = "Change"
            ElseIf chg = True And CDate(PTodayDATA(cnt2).DTimePicker1).Year <> MonthCalendar1.SelectionStart.Year Then
                ' With chg True, records outside the calendar's year are dropped from the write
                ' instead.
                PTodayDATA(cnt2).FEnd = ""
                CDATACge = "Change"
            End If
            rnt = cnt2
            Do While rnt >= 2
                ' Onsets are compared as text, which follows date order only in the zero-padded
                ' yyyy/MM/dd HH:mm:ss layout; e.g. with 2024/03/01 in slot 1 and 2024/01/05 in
                ' slot 2, the two are swapped.
                If rnt >= 2 And PTodayDATA(rnt - 1).DTimePicker1 > PTodayDATA(rnt).DTimePicker1 Then
                    PTodayDATArep = PTodayDATA(rnt)
                    PTodayDATA(rnt) = PTodayDATA(rnt - 1)
                    PTodayDATA(rnt - 1) = PTodayDATArep
                    ' Any reordering forces the rewrite below.
                    CDATACge = "Change"
                    '以下を追記し、下記変化が起きないと2がシフトしないようにする。
                    If ToolStripStatusLabel1.Text <> "年変更" And ToolStripStatusLabel1.Text <> "データ一つ前へ" And ToolStripStatusLabel1.Text <> "データ一つ後へ" And ToolStripStatusLabel1.Text <> "マンスリーカレンダー変更" Then
                        ' Outside navigation and year moves, CDATAint follows the record being
                        ' moved down, so a newly appended record stays current after it is sorted
                        ' into place.
                        CDATAint = rnt - 1
                    End If
                Else
                    cnt1 = rnt - 1
                End If
                If rnt < 2 Or cnt1 > rnt Then
                    cnt1 = rnt
                    Exit Do
                End If
                rnt = rnt - 1
            Loop

            cnt2 = cnt2 + 1
        Loop
        ' The file is rewritten only when something changed: a pending edit, a dropped record or a
        ' reorder.
        If CDATACge = "Change" Then
            ' WriteYear is read from slot 0 before the next line overwrites slot 0 with the
            ' current record's date.
            Dim WriteYear As Integer = CDate(PTodayDATA(CDATAint).DTimePicker1).Year
            If ToolStripStatusLabel1.Text = "年変更" Then WriteYear = CDate(PTodayDATA(0).DTimePicker1).Year
            ' Slot 0 is re-anchored to the current record's onset, giving the next year move its
            ' starting year.
            PTodayDATA(0).DTimePicker1 = Format(CDate(PTodayDATA(CDATAint).DTimePicker1), "yyyy/MM/dd HH:mm:ss")
            If chg = True Then '変化がある場合マンスリーカレンダー優先
                WriteYear = MonthCalendar1.SelectionStart.Year
            End If
            Dim WrittenCount As Integer = 0
            Dim NFname As String = ".\" & TextBox6.Text & "\" & WriteYear & ".txt"
            Using writer As New System.IO.StreamWriter(NFname, False,
                     System.Text.Encoding.GetEncoding("shift_jis"))
                Dim RegData As Integer = 0
                ' The header line is the file's own path; readers skip it without checking its
                ' content.
                writer.WriteLine(NFname)
                Do
                    RegData += 1
                    ' Slots past CDATAintMAX are never written, whatever their FEnd holds.
                    If CDATAintMAX < RegData Then Exit Do
                    ' Only slots still carrying the end marker are written; the year filter above
                    ' clears it for records of other years.
                    If PTodayDATA(RegData).FEnd = "★END★" Then
                        writer.WriteLine(PTodayDATA(RegData).TBox6)
                        writer.WriteLine(PTodayDATA(RegData).DTimePicker6)
                        writer.WriteLine("")
                        writer.WriteLine(PTodayDATA(RegData).TBox7)
                        ' The onset is rewritten in the fixed layout, so later text comparisons
                        ' stay in date order.
                        writer.WriteLine(Format(CDate(PTodayDATA(RegData).DTimePicker1), "yyyy/MM/dd HH:mm:ss"))
                        writer.WriteLine(PTodayDATA(RegData).DTimePicker2)
                        writer.WriteLine(PTodayDATA(RegData).CBox1)
                        writer.WriteLine(PTodayDATA(RegData).DTimePicker3)
                        writer.WriteLine(PTodayDATA(RegData).CBox2)
                        writer.WriteLine(PTodayDATA(RegData).DTimePicker4)
                        writer.WriteLine(PTodayDATA(RegData).CBox3)
                        writer.WriteLine(PTodayDATA(RegData).DTimePicker5)
                        writer.WriteLine("★START★")
                        writer.WriteLine(PTodayDATA(RegData).RTextBox1)
                        writer.WriteLine("★END★")
                        WrittenCount += 1
                    End If
                Loop
            End Using
            ' A year left without records has no file: the one just created is deleted.
            If WrittenCount = 0 Then
                System.IO.File.Delete(NFname)
            Else
                ToolStripStatusLabel1.Text = ""
            End If
        End If
        CDATACge = ""
        ' Re-arms slot 0's marker, so an old year's file is deleted only if the flag is cleared
        ' again after this call.
        PTodayDATA(0).FEnd = "★END★"
        Exit Sub
' Errors in CBtton show their number and execution resumes at the next statement, so one failed
' file step does not stop the steps after it.
errfunc:
        '万が一エラーが発生した場合に表示
        MsgBox(Err.Number)
        Resume Next '次の行から再開
    End Sub
    ''' <summary>
    ''' Saves the session snapshot when the calendar selection equals the last-input date, runs
    ''' CBtton, and with cng True picks the last record whose onset is on or before the calendar's
    ''' date; it then loads slot CDATAint into the controls.
    ''' </summary>
    Private Sub CSecDate(cng As Boolean)
        ' Dates only are compared; the snapshot is written in the same layout Button4 uses.
        If MonthCalendar1.SelectionStart = DateTimePicker6.Value.Date Then
            Dim Nnames As String = ".\ぼくの、わたしの名前.txt"
            Using writer As New System.IO.StreamWriter(Nnames, False,
                                                           System.Text.Encoding.GetEncoding("shift_jis"))
                writer.WriteLine(TextBox6.Text)
                writer.WriteLine(DateTimePicker6.Value)
                writer.WriteLine("")
                writer.WriteLine(TextBox7.Text)
                writer.WriteLine(Format(DateTimePicker1.Value, "yyyy/MM/dd HH:mm:ss"))
                writer.WriteLine(DateTimePicker2.Value)

                writer.WriteLine(CheckBox1.Checked)
                writer.WriteLine(DateTimePicker3.Value)
                writer.WriteLine(CheckBox2.Checked)
                writer.WriteLine(DateTimePicker4.Value)
                writer.WriteLine(CheckBox3.Checked)
                writer.WriteLine(DateTimePicker5.Value)

                writer.WriteLine("★START★")

                writer.WriteLine(RichTextBox1.Text)

                writer.WriteLine("★END★")
            End Using
        End If
        CBtton(cng)

        If cng = True Then
            ' Searching from the last slot downward; e.g. onsets 2024/01/05, 2024/03/01 and
            ' 2024/06/10 with 2024/04/02 selected stop at slot 2, and a date before every onset
            ' stops at slot 1.
            CDATAint = CDATAintMAX
            Do
                If CDATAint <= 1 Then
                    Exit Do
                End If
                ' Both sides are text in the zero-padded layout, so < follows date order.
                If Format(MonthCalendar1.SelectionStart, "yyyy/MM/dd HH:mm:ss") < PTodayDATA(CDATAint).DTimePicker1 Then
                    CDATAint = CDATAint - 1
                Else
                    Exit Do
                End If
            Loop
        End If

        'ぼくの、わたしの名前
        Dim LastInputDate As Date = Today
        Dim OnsetDate As Date = Today
        Dim CureDate As Date = Today
        Dim InjectionDate As Date = Today
        Dim MedicineDate As Date = Today
        Dim SurgeryDate As Date = Today
        Date.TryParse(PTodayDATA(CDATAint).DTimePicker6, LastInputDate)
        Date.TryParse(PTodayDATA(CDATAint).DTimePicker1, OnsetDate)
        Date.TryParse(PTodayDATA(CDATAint).DTimePicker2, CureDate)
        Date.TryParse(PTodayDATA(CDATAint).DTimePicker3, InjectionDate)
        Date.TryParse(PTodayDATA(CDATAint).DTimePicker4, MedicineDate)
        Date.TryParse(PTodayDATA(CDATAint).DTimePicker5, SurgeryDate)
        ' Setting the controls raises their change handlers, which compare against the slot being
        ' shown, so matching values flag no change.
        TextBox6.Text = PTodayDATA(CDATAint).TBox6
        DateTimePicker6.Value = LastInputDate

        '病名
        TextBox7.Text = PTodayDATA(CDATAint).TBox7
        '病気になったかもしれない日
        DateTimePicker1.Value = OnsetDate
        '病気が治ったであろう日
        DateTimePicker2.Value = CureDate

        If PTodayDATA(CDATAint).CBox1 = "True" Then
            CheckBox1.Checked = True
        Else
            CheckBox1.Checked = False
        End If

        '注射を打った日(予防接種含む)
        DateTimePicker3.Value = InjectionDate

        If PTodayDATA(CDATAint).CBox2 = "True" Then
            CheckBox2.Checked = True
        Else
            CheckBox2.Checked = False
        End If

        '薬を飲み始めた日
        DateTimePicker4.Value = MedicineDate

        If PTodayDATA(CDATAint).CBox3 = "True" Then
            CheckBox3.Checked = True
        Else
            CheckBox3.Checked = False
        End If

        '手術をした日
        DateTimePicker5.Value = SurgeryDate

        '病気になった理由や感想等
        RichTextBox1.Text = PTodayDATA(CDATAint).RTextBox1
        Exit Sub
    End Sub

    ''' <summary>
    ''' Adds a blank record after the last slot, fills the controls from it and runs CBtton(False)
    ''' with the status at "新規レコード".
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        ' The limit is 149 records; at 149 the button does nothing.
        If CDATAintMAX < 149 Then
            CDATAintMAX += 1
            ' If the slot just reached already holds a terminated record followed by the empty
            ' sentinel, the count steps back and that slot is overwritten instead.
            If PTodayDATA(CDATAintMAX).FEnd = "★END★" And PTodayDATA(CDATAintMAX + 1).FEnd = "" Then
                CDATAintMAX -= 1
            End If
            CDATAint = CDATAintMAX
            ' The status marks a new record, so a later save by Button3 makes CBtton keep a spare
            ' end slot for it.
            ToolStripStatusLabel1.Text = "新規レコード"
            'ぼくの、わたしの名前
            PTodayDATA(CDATAint).TBox6 = TextBox6.Text
            PTodayDATA(CDATAint).DTimePicker6 = Date.Now
            PTodayDATA(CDATAint).none = ""
            '病名
            PTodayDATA(CDATAint).TBox7 = TextBox7.Text
            '病気になったかもしれない日
            PTodayDATA(CDATAint).DTimePicker1 = Date.Now
            '病気が治ったであろう日
            PTodayDATA(CDATAint).DTimePicker2 = Date.Now


            '□なし
            PTodayDATA(CDATAint).CBox1 = True
            '注射を打った日(予防接種含む)
            PTodayDATA(CDATAint).DTimePicker3 = Date.Now

            '□なし
            PTodayDATA(CDATAint).CBox2 = True
            '薬を飲み始めた日
            PTodayDATA(CDATAint).DTimePicker4 = Date.Now

            '□なし
            PTodayDATA(CDATAint).CBox3 = True
            '手術をした日
            PTodayDATA(CDATAint).DTimePicker5 = Date.Now

            '開始フラグ
            PTodayDATA(CDATAint).FStart = "★START★"
            '病気になった理由や感想等
            PTodayDATA(CDATAint).RTextBox1 = ""
            '終了フラグ
            PTodayDATA(CDATAint).FEnd = "★END★"
            PTodayDATA(CDATAint + 1).FEnd = "" '次のコントロールで問題が発生する事を予防する。

            '最終入力日：
            DateTimePicker6.Value = PTodayDATA(CDATAint).DTimePicker6
            '病名：
            TextBox7.Text = ""
            '病気になったであろう日：
            '病気が治ったであろう日：
            '注射を打った日(予防接種含む)：
            '薬を飲み始めた日：
            '手術をした日：
            DateTimePicker1.Value = PTodayDATA(CDATAint).DTimePicker1
            DateTimePicker2.Value = PTodayDATA(CDATAint).DTimePicker2
            ' Checking the "none" boxes hides the injection, medicine and surgery date pickers
            ' through their handlers.
            CheckBox1.Checked = True
            DateTimePicker3.Value = PTodayDATA(CDATAint).DTimePicker3
            CheckBox2.Checked = True
            DateTimePicker4.Value = PTodayDATA(CDATAint).DTimePicker4
            CheckBox3.Checked = True
            DateTimePicker5.Value = PTodayDATA(CDATAint).DTimePicker5
            '病気になった理由、感想等
            RichTextBox1.Text = ""

            ' Clearing the flag drops the Change marks raised while the controls were filled, so
            ' the CBtton call below does not copy the blank form into a slot as a pending edit.
            CDATACge = ""
            CBtton(False)
        End If
    End Sub

    Private Sub ToolStripStatusLabel1_Click(sender As Object, e As EventArgs) Handles ToolStripStatusLabel1.Click

    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click

    End Sub
End Class
