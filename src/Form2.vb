''' <summary>
''' The diary window. Label6 holds the diary's name, which is also its folder in the application
''' folder; ListBox1 and ListBox2 list the pages that Form3 finishes, with their dates.
''' </summary>
Public Class Form2
    Dim dir As String

    ''' <summary>
    ''' Asks the diary's name; an empty answer, which is also what Cancel returns, ends the program.
    ''' A new diary gets its folder and a diaryinfo.nfo holding only "Diary Name: " and the name,
    ''' the header that Form3's Finish keeps. An existing diary is left as it is.
    ''' </summary>
    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dir = My.Application.Info.DirectoryPath
        Label6.Text = InputBox("What is the name of your diary?", "Diary")
        If Label6.Text = "" Then
            Close()
            Exit Sub
        End If
        Me.Text = "Diary - " & Label6.Text
        If Not System.IO.File.Exists(dir & "\" & Label6.Text & "\diaryinfo.nfo") Then
            System.IO.Directory.CreateDirectory(dir & "\" & Label6.Text)
            System.IO.File.WriteAllText(dir & "\" & Label6.Text & "\diaryinfo.nfo", "Diary Name: " & Label6.Text)
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Form3.Show()
        Me.Hide()
    End Sub
End Class
