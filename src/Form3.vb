''' <summary>
''' Edits one diary page in a rich-text box and files it into the diary folder that Form2 currently
''' has open. Each toolbar button has a menu item that runs the same code. Formatting handlers act
''' on the current selection and then hand focus back to the box. Finishing reads diaryinfo.nfo from
''' the folder named by Form2.Label6 under the application directory and raises its page count. It
''' then saves PageN.rtf and PageN.date and adds entries to Form2's two list boxes before closing
''' and showing Form2 again. The dir field must be set by Load before any finish handler runs.
''' </summary>
Public Class Form3
    ''' <summary>
    ''' Application folder, set once in Load; each diary is a subfolder directly beneath it.
    ''' </summary>
    Dim dir As String
    Private Sub RichTextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RichTextBox1.TextChanged
        ' TextLength counts characters, not words; the Integer is converted to a string implicitly
        ' for the label.
        Label4.Text = RichTextBox1.TextLength
    End Sub

    Private Sub Form3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dir = My.Application.Info.DirectoryPath
        ' Mid from position 8 drops the first seven characters of Form2's caption; a caption
        ' shorter than eight characters gives an empty string, so only the prefix shows.
        Label1.Text = "Diary Page Of" + Mid(Form2.Text, 8)
        ' Only the date part of the local clock is kept, shown through implicit string conversion.
        Label2.Text = My.Computer.Clock.LocalTime.Date
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' SelectionFont is Nothing when the selection spans more than one font, and then only
        ' focus is restored.
        If (RichTextBox1.SelectionFont IsNot Nothing) Then
            Dim currentFont As System.Drawing.Font = RichTextBox1.SelectionFont
            Dim newFontStyle As System.Drawing.FontStyle

            ' The new font carries a single style flag, so the whole style is replaced:
            ' bold-italic text becomes Regular, and italic text becomes Bold without italic.
            If RichTextBox1.SelectionFont.Bold Then
                newFontStyle = FontStyle.Regular
            Else
                newFontStyle = FontStyle.Bold
            End If

            RichTextBox1.SelectionFont = New Font(
         currentFont.FontFamily,
         currentFont.Size,
         newFontStyle
      )
        End If
        ' Returns keyboard focus to the editor so typing continues after the click.
        RichTextBox1.Focus()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If (RichTextBox1.SelectionFont IsNot Nothing) Then
            Dim currentFont As System.Drawing.Font = RichTextBox1.SelectionFont
            Dim newFontStyle As System.Drawing.FontStyle

            ' Same toggle as the bold button, tested on Underline, and it likewise drops any other
            ' style flags.
            If RichTextBox1.SelectionFont.Underline Then
                newFontStyle = FontStyle.Regular
            Else
                newFontStyle = FontStyle.Underline
            End If

            RichTextBox1.SelectionFont = New Font(
         currentFont.FontFamily,
         currentFont.Size,
         newFontStyle
      )
        End If


        RichTextBox1.Focus()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If (RichTextBox1.SelectionFont IsNot Nothing) Then
            Dim currentFont As System.Drawing.Font = RichTextBox1.SelectionFont
            Dim newFontStyle As System.Drawing.FontStyle

            ' Same toggle scheme again, tested on Italic.
            If RichTextBox1.SelectionFont.Italic Then
                newFontStyle = FontStyle.Regular
            Else
                newFontStyle = FontStyle.Italic
            End If

            RichTextBox1.SelectionFont = New Font(
         currentFont.FontFamily,
         currentFont.Size,
         newFontStyle
      )
        End If
        RichTextBox1.Focus()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Cancel saves nothing; an error from the dialog or from SaveFile is shown in a message.
        On Error GoTo SaveFailed
        SaveFileDialog1.Filter = "Rich Text File(*.rtf)|*.rtf|A Simple Text File (*.txt)|*.txt"
        SaveFileDialog1.FilterIndex = 1
        If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        Dim fileName As String
        fileName = SaveFileDialog1.FileName
        ' FilterIndex is read after the dialog closes, so it reflects the type the user picked,
        ' not the typed extension; a name ending in .rtf saved under filter 2 is written as plain
        ' Unicode text without formatting.
        If SaveFileDialog1.FilterIndex = 2 Then
            RichTextBox1.SaveFile(fileName, RichTextBoxStreamType.UnicodePlainText)
        Else
            RichTextBox1.SaveFile(fileName, RichTextBoxStreamType.RichText)
        End If
        ' Keeps the success path from falling through into the error handler below.
        Exit Sub
SaveFailed:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Save failed")
    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        ' Cancel changes nothing. The selection gets a copy of the dialog's font, because the
        ' dialog may dispose its font when the next one is picked.
        If FontDialog1.ShowDialog() = DialogResult.OK Then
            RichTextBox1.SelectionFont = New Font(FontDialog1.Font, FontDialog1.Font.Style)
        End If
        RichTextBox1.Focus()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' The guard is needed because Clipboard.SetText throws when given an empty string.
        If RichTextBox1.SelectionLength = 0 Then
            MsgBox("Select a text to copy to clipboard", MsgBoxStyle.Information, "Text Select")
        Else
            My.Computer.Clipboard.Clear()
            My.Computer.Clipboard.SetText(RichTextBox1.SelectedText)
        End If
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' Clipboard errors are ignored, so a failed paste simply does nothing.
        On Error Resume Next
        ' Text is always appended at the end of the document after one space, regardless of the
        ' caret or any selection; if the clipboard holds no text, only the space is added.
        RichTextBox1.AppendText(" " & My.Computer.Clipboard.GetText())
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Dim answer As Integer
        ' MsgBox returns a MsgBoxResult that is stored as an Integer and compared with vbYes;
        ' clearing Text also removes all formatting.
        answer = MsgBox("Delete all text?", MsgBoxStyle.YesNo, "Are you sure?")
        If answer = vbYes Then
            RichTextBox1.Text = ""
        End If
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Dim answer As Integer
        Dim header As String
        answer = MsgBox("Are you sure you finished?", MsgBoxStyle.YesNo, "Are You Sure?")
        If answer = vbYes Then
            Dim conf As String
            ' The path is dir\<Form2.Label6.Text>\diaryinfo.nfo; no error handler is set here, so
            ' a missing file makes ReadAllText throw.
            conf = System.IO.File.ReadAllText(dir & "\" & Form2.Label6.Text & "\diaryinfo.nfo")
            ' No "Pages:" marker means this is the diary's first page.
            If InStr(conf, "Pages:") = 0 Then
                ' Keeps the existing contents and appends a new line "Pages:1".
                System.IO.File.WriteAllText(dir & "\" & Form2.Label6.Text & "\diaryinfo.nfo", conf & vbNewLine & "Pages:1")
                RichTextBox1.SaveFile(dir & "\" & Form2.Label6.Text & "\Page1.rtf", RichTextBoxStreamType.RichText)
                Form2.ListBox1.Items.Add("Page 1")
                ' The date is written as text through implicit conversion and read back, so the
                ' list shows exactly what is stored on disk.
                System.IO.File.WriteAllText(dir & "\" & Form2.Label6.Text & "\Page1.date", My.Computer.Clock.LocalTime.Date)
                Form2.ListBox2.Items.Add(System.IO.File.ReadAllText(dir & "\" & Form2.Label6.Text & "\Page1.date"))
            Else
                Dim position As Integer
                Dim number As Integer
                position = InStr(conf, "Pages:")
                ' Everything after the six-character marker to the end of the file must convert to
                ' a number; for example, "...Pages:3" gives 3, and this page is saved as
                ' Page4.rtf.
                number = CInt(Mid(conf, position + 6))
                RichTextBox1.SaveFile(dir & "\" & Form2.Label6.Text & "\Page" & (number + 1) & ".rtf", RichTextBoxStreamType.RichText)
                ' Keeps the first Len(Label6.Text)+12 characters of the old file; with folder name
                ' "abc" that is 15 characters, and everything after them, including the old count
                ' line, is rebuilt.
                header = Mid(conf, 1, Len(Form2.Label6.Text) + 12)
                conf = header & vbNewLine & "Pages:" & (number + 1)
                ' Overwrites the whole info file with the header and the new count.
                System.IO.File.WriteAllText(dir & "\" & Form2.Label6.Text & "\diaryinfo.nfo", conf)
                Form2.ListBox1.Items.Add("Page " & (number + 1))
                System.IO.File.WriteAllText(dir & "\" & Form2.Label6.Text & "\Page" & (number + 1) & ".date", My.Computer.Clock.LocalTime.Date)
                Form2.ListBox2.Items.Add(System.IO.File.ReadAllText(dir & "\" & Form2.Label6.Text & "\Page" & (number + 1) & ".date"))

            End If
            ' Form2 is shown before this form closes; statements after Close in this handler would
            ' still run.
            Form2.Show()
            Close()
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim oldWord As String
        Dim newWord As String
        Dim fnd As Integer
        oldWord = InputBox("What is the word you want to replace?", "Word")
        fnd = InStr(RichTextBox1.Text, oldWord)
        ' InStr returns 1 for an empty search string, and InputBox returns "" on Cancel, so this
        ' check is what sends both cases to the message.
        If fnd = 0 OrElse oldWord = "" Then
            MsgBox("Word was not found!", MsgBoxStyle.Information, "Not found...!")
        Else
            newWord = InputBox("What is the word you like to be replaced with?", "Word Replace Name")
            Do
                ' SelectionStart is zero-based while InStr is one-based, hence the minus one.
                RichTextBox1.SelectionStart = fnd - 1
                RichTextBox1.SelectionLength = Len(oldWord)
                RichTextBox1.SelectedText = newWord
                ' The search resumes just past the inserted text, so a replacement that contains
                ' the old word is not matched again; replacing "a" with "aa" in "aXa" gives
                ' "aaXa", and the next search starts at 3 and finds the last "a" at 4.
                fnd = InStr(fnd + Len(newWord), RichTextBox1.Text, oldWord)
            Loop Until fnd = 0
        End If
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Dim answer As Integer
        answer = MsgBox("Are you sure you want to quit?!", vbYesNo, "Are you sure?")
        If answer = vbYes Then
            ' Quitting writes nothing, so unsaved text is lost.
            Me.Close()
            Form2.Show()
        End If
    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        ' The button's own caption holds the toggle state; "Right to left" sets right alignment of
        ' the selected paragraphs, not reading order.
        If Button12.Text = "Right to left" Then
            RichTextBox1.SelectionAlignment = HorizontalAlignment.Right
            Button12.Text = "Left to right"
            RichTextBox1.Focus()
        Else
            RichTextBox1.SelectionAlignment = HorizontalAlignment.Left
            Button12.Text = "Right to left"
            RichTextBox1.Focus()
        End If
    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        ' Centering leaves Button12's caption unchanged, so its next click still follows the
        ' caption.
        RichTextBox1.SelectionAlignment = HorizontalAlignment.Center
        RichTextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Same finishing logic as Button9: it updates the page count, saves the page and its date, and
    ''' refreshes Form2's lists.
    ''' </summary>
    Private Sub FinishToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FinishToolStripMenuItem.Click
        Dim answer As Integer
        Dim header As String
        answer = MsgBox("Are you sure you finished?", MsgBoxStyle.YesNo, "Are You Sure?")
        If answer = vbYes Then
            Dim conf As String
            conf = System.IO.File.ReadAllText(dir & "\" & Form2.Label6.Text & "\diaryinfo.nfo")
            If InStr(conf, "Pages:") = 0 Then
                System.IO.File.WriteAllText(dir & "\" & Form2.Label6.Text & "\diaryinfo.nfo", conf & vbNewLine & "Pages:1")
                RichTextBox1.SaveFile(dir & "\" & Form2.Label6.Text & "\Page1.rtf", RichTextBoxStreamType.RichText)
                Form2.ListBox1.Items.Add("Page 1")
                System.IO.File.WriteAllText(dir & "\" & Form2.Label6.Text & "\Page1.date", My.Computer.Clock.LocalTime.Date)
                Form2.ListBox2.Items.Add(System.IO.File.ReadAllText(dir & "\" & Form2.Label6.Text & "\Page1.date"))
            Else
                Dim position As Integer
                Dim number As Integer
                position = InStr(conf, "Pages:")
                number = CInt(Mid(conf, position + 6))
                RichTextBox1.SaveFile(dir & "\" & Form2.Label6.Text & "\Page" & (number + 1) & ".rtf", RichTextBoxStreamType.RichText)
                header = Mid(conf, 1, Len(Form2.Label6.Text) + 12)
                conf = header & vbNewLine & "Pages:" & (number + 1)
                System.IO.File.WriteAllText(dir & "\" & Form2.Label6.Text & "\diaryinfo.nfo", conf)
                Form2.ListBox1.Items.Add("Page " & (number + 1))
                System.IO.File.WriteAllText(dir & "\" & Form2.Label6.Text & "\Page" & (number + 1) & ".date", My.Computer.Clock.LocalTime.Date)
                Form2.ListBox2.Items.Add(System.IO.File.ReadAllText(dir & "\" & Form2.Label6.Text & "\Page" & (number + 1) & ".date"))

            End If
            Form2.Show()
            Close()
        End If
    End Sub

    ''' <summary>
    ''' Same save logic as Button5, including the error message on failure; cancelling the dialog
    ''' saves nothing.
    ''' </summary>
    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
        On Error GoTo SaveFailed
        SaveFileDialog1.Filter = "Rich Text File(*.rtf)|*.rtf|A Simple Text File (*.txt)|*.txt"
        SaveFileDialog1.FilterIndex = 1
        If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        Dim fileName As String
        fileName = SaveFileDialog1.FileName
        If SaveFileDialog1.FilterIndex = 2 Then
            RichTextBox1.SaveFile(fileName, RichTextBoxStreamType.UnicodePlainText)
        Else
            RichTextBox1.SaveFile(fileName, RichTextBoxStreamType.RichText)
        End If
        Exit Sub
SaveFailed:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Save failed")
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Dim answer As Integer
        answer = MsgBox("Are you sure you want to quit?!", vbYesNo, "Are you sure?")
        If answer = vbYes Then
            ' The form closes without saving before Form2 is shown.
            Me.Close()
            Form2.Show()
        End If
    End Sub




    ''' <summary>
    ''' Menu copy of the bold toggle, with the same single-style replacement.
    ''' </summary>
    Private Sub BoldToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BoldToolStripMenuItem.Click
        If (RichTextBox1.SelectionFont IsNot Nothing) Then
            Dim currentFont As System.Drawing.Font = RichTextBox1.SelectionFont
            Dim newFontStyle As System.Drawing.FontStyle

            If RichTextBox1.SelectionFont.Bold Then
                newFontStyle = FontStyle.Regular
            Else
                newFontStyle = FontStyle.Bold
            End If

            RichTextBox1.SelectionFont = New Font(
         currentFont.FontFamily,
         currentFont.Size,
         newFontStyle
      )
        End If
        RichTextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Menu copy of the underline toggle.
    ''' </summary>
    Private Sub UnderlineToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnderlineToolStripMenuItem.Click
        If (RichTextBox1.SelectionFont IsNot Nothing) Then
            Dim currentFont As System.Drawing.Font = RichTextBox1.SelectionFont
            Dim newFontStyle As System.Drawing.FontStyle

            If RichTextBox1.SelectionFont.Underline Then
                newFontStyle = FontStyle.Regular
            Else
                newFontStyle = FontStyle.Underline
            End If

            RichTextBox1.SelectionFont = New Font(
         currentFont.FontFamily,
         currentFont.Size,
         newFontStyle
      )
        End If


        RichTextBox1.Focus()
    End Sub


    Private Sub FontToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FontToolStripMenuItem.Click
        If FontDialog1.ShowDialog() = DialogResult.OK Then
            ' A copy of the dialog's font is assigned, as in the font button, and cancelling
            ' leaves the selection unchanged.
            RichTextBox1.SelectionFont = New Font(FontDialog1.Font, FontDialog1.Font.Style)
        End If
        RichTextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Menu copy of the replace loop, including the empty-input check and the resume-after-insert
    ''' search.
    ''' </summary>
    Private Sub ReplaceWordsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReplaceWordsToolStripMenuItem.Click
        Dim oldWord As String
        Dim newWord As String
        Dim fnd As Integer
        oldWord = InputBox("What is the word you want to replace?", "Word")
        fnd = InStr(RichTextBox1.Text, oldWord)
        If fnd = 0 OrElse oldWord = "" Then
            MsgBox("Word was not found!", MsgBoxStyle.Information, "Not found...!")
        Else
            newWord = InputBox("What is the word you like to be replaced with?", "Word Replace Name")
            Do
                RichTextBox1.SelectionStart = fnd - 1
                RichTextBox1.SelectionLength = Len(oldWord)
                RichTextBox1.SelectedText = newWord
                fnd = InStr(fnd + Len(newWord), RichTextBox1.Text, oldWord)
            Loop Until fnd = 0
        End If
    End Sub

    Private Sub RightToLeftToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RightToLeftToolStripMenuItem.Click
        RichTextBox1.SelectionAlignment = HorizontalAlignment.Right
        ' Updates Button12's caption to match, so the next button click switches back to left
        ' alignment.
        Button12.Text = "Left to right"
        RichTextBox1.Focus()
    End Sub

    Private Sub LeftToRightToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LeftToRightToolStripMenuItem.Click
        RichTextBox1.SelectionAlignment = HorizontalAlignment.Left
        ' Resets Button12's caption so its next click sets right alignment.
        Button12.Text = "Right to left"
        RichTextBox1.Focus()
    End Sub

    Private Sub CenterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CenterToolStripMenuItem.Click
        ' Like the center button, this leaves Button12's caption as it is.
        RichTextBox1.SelectionAlignment = HorizontalAlignment.Center
        RichTextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Menu copy of the italic toggle, which also clears bold and underline.
    ''' </summary>
    Private Sub ItalicToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ItalicToolStripMenuItem.Click
        If (RichTextBox1.SelectionFont IsNot Nothing) Then
            Dim currentFont As System.Drawing.Font = RichTextBox1.SelectionFont
            Dim newFontStyle As System.Drawing.FontStyle

            If RichTextBox1.SelectionFont.Italic Then
                newFontStyle = FontStyle.Regular
            Else
                newFontStyle = FontStyle.Italic
            End If

            RichTextBox1.SelectionFont = New Font(
         currentFont.FontFamily,
         currentFont.Size,
         newFontStyle
      )
        End If
        RichTextBox1.Focus()
    End Sub
End Class
