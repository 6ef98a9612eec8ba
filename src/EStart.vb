Public Class EStart
    ''' <summary>
    ''' Records the first start in ESTART.ini, in the form that ESTARTF reads back with Input, and
    ''' closes. Closed any other way, the dialog writes nothing and comes back at the next start.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim temp As Integer = FreeFile()        'ファイルの番号(FileNumber)として未使用の番号を取得
        FileOpen(temp, "ESTART.ini", OpenMode.Output)
        WriteLine(temp, "E START アプリ")
        FileClose(temp)
        Close()
    End Sub
End Class
