''' <summary>
''' Drives the program as its start joins it: Form2's default instance opens a diary in the
''' application folder, its "New page" button opens Form3, and the dialogs that a click opens
''' are answered by a timer, in the order they were queued with Reply.
''' </summary>
Public Class DiaryTests
    ''' <summary>
    ''' My.Forms default instances: reading one creates a fresh form when none exists or the last
    ''' one was disposed, and assigning Nothing disposes it, which is how CloseDiary resets Form2
    ''' and Form3 between tests.
    ''' </summary>
    Private ReadOnly Forms As PersonalDiaryEditor.My.MyProject.MyForms = Global.PersonalDiaryEditor.My.MyProject.Forms
    ''' <summary>
    ''' Same expression Form2_Load reads into dir, so DiaryFile points into the very folder the
    ''' diary window creates.
    ''' </summary>
    Private ReadOnly Folder As String = Global.PersonalDiaryEditor.My.MyProject.Application.Info.DirectoryPath
    ''' <summary>
    ''' First in, first out: replies must be queued in the order the dialogs will appear, each as
    ''' the button text to click plus an optional action that fills the dialog first.
    ''' </summary>
    Private ReadOnly Replies As New Queue(Of Tuple(Of String, Action(Of Form)))
    ''' <summary>
    ''' Holds the caption of every dialog the timer meets, in order, plus the message of any reply
    ''' that failed, so a test can check which dialogs appeared.
    ''' </summary>
    Private ReadOnly Captions As New List(Of String)
    ''' <summary>
    ''' A Windows Forms timer ticks on the UI thread, and a modal dialog runs its own message loop,
    ''' so ticks keep firing while a click is blocked inside ShowDialog or InputBox.
    ''' </summary>
    Private WithEvents DialogTimer As New Timer With {.Interval = 50}
    ''' <summary>
    ''' Set to a fresh random value per test so each test gets its own diary folder.
    ''' </summary>
    Private Name As String
    ''' <summary>
    ''' The Form3 of the latest NewPage, kept so assertions can still reach it after Finish or Close
    ''' has disposed it.
    ''' </summary>
    Private Page As PersonalDiaryEditor.Form3

    ''' <summary>Answers the next dialog: fill, if given, fills it in, then its button is clicked.</summary>
    Private Sub Reply(ByVal button As String, Optional ByVal fill As Action(Of Form) = Nothing)
        Replies.Enqueue(Tuple.Create(button, fill))
    End Sub

    ''' <summary>
    ''' Answers an InputBox: its first TextBox gets text, then OK is clicked; Type("") makes
    ''' InputBox return an empty string.
    ''' </summary>
    Private Sub Type(ByVal text As String)
        Reply("OK", Sub(f) f.Controls.OfType(Of TextBox).First().Text = text)
    End Sub

    ''' <summary>
    ''' Each modal dialog takes the next reply; one with no reply left is closed. A dialog's modal
    ''' loop ends right after the tick that answers it, so no dialog is answered twice.
    ''' </summary>
    Private Sub DialogTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles DialogTimer.Tick
        ' OpenForms lists forms in opening order, so the last visible modal form is the innermost
        ' dialog; Form2 and Form3 are shown modeless and are never picked.
        Dim dialog As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
        If dialog Is Nothing Then Exit Sub
        ' Recorded before answering, so a dialog closed for lack of a reply still shows in
        ' Captions.
        Captions.Add(dialog.Text)
        If Replies.Count = 0 Then
            ' Closing a modal form ends its ShowDialog with Cancel; TearDown checks the opposite
            ' case, a reply left over with no dialog.
            dialog.Close()
            Exit Sub
        End If
        ' Dequeued before use, so a reply that throws is not retried on the next tick.
        Dim answer = Replies.Dequeue()
        Try
            If answer.Item2 IsNot Nothing Then answer.Item2.Invoke(dialog)
            ' First throws when no button carries that text, which lands in the Catch.
            dialog.Controls.OfType(Of Button).First(Function(b) b.Text = answer.Item1).PerformClick()
        Catch ex As Exception
            ' The failure shows up in Captions, and closing the dialog keeps the test from hanging
            ' in its modal loop.
            Captions.Add(ex.Message)
            dialog.Close()
        End Try
    End Sub

    Private Sub PickSize(ByVal size As String)
        ' The font dialog's size list is recognised as the ListBox that contains "72"; size must
        ' be one of its items.
        Reply("OK", Sub(f) f.Controls.OfType(Of ListBox).First(Function(l) l.Items.Contains("72")).SelectedItem = size)
    End Sub

    Private Function DiaryFile(ByVal file As String) As String
        Return Path.Combine(Folder, Name, file)
    End Function

    Private Function OpenDiary() As PersonalDiaryEditor.Form2
        ' Queued before Show, because Form2_Load calls InputBox during Show and blocks until the
        ' timer answers it.
        Type(Name)
        Forms.Form2.Show()
        Return Forms.Form2
    End Function

    ''' <summary>Opens the diary unless it is open already, then a new page holding text.</summary>
    Private Sub NewPage(ByVal text As String)
        ' A second NewPage in one test reuses the open diary instead of asking for its name again.
        If Not Forms.Form2.Created Then OpenDiary()
        ' Button1_Click shows Form3 and hides Form2.
        Forms.Form2.Button1.PerformClick()
        Page = Forms.Form3
        Page.RichTextBox1.Text = text
    End Sub

    <SetUp>
    Public Sub StartDialogTimer()
        ' Format "N" gives 32 hex digits with no dashes; eight of them are enough to keep folder
        ' names apart.
        Name = "Test" & Guid.NewGuid().ToString("N").Substring(0, 8)
        ' Clears what a failed earlier test may have left queued or recorded.
        Replies.Clear()
        Captions.Clear()
        DialogTimer.Start()
    End Sub

    <TearDown>
    Public Sub CloseDiary()
        ' Stopped before the forms are disposed so no tick reaches a closing dialog.
        DialogTimer.Stop()
        Forms.Form3 = Nothing
        Forms.Form2 = Nothing
        ' Recursive delete also removes page files and saved files written into the folder.
        If Directory.Exists(Path.Combine(Folder, Name)) Then Directory.Delete(Path.Combine(Folder, Name), True)
        ' Asserted last so the cleanup above runs even when this fails.
        Assert.IsEmpty(Replies, "a queued reply found no dialog")
    End Sub

    <Test>
    Public Sub OpenDiaryMakesItsFolderAndInfo()
        Dim diary = OpenDiary()
        Assert.AreEqual("Diary - " & Name, diary.Text)
        Assert.AreEqual("Diary Name: " & Name, File.ReadAllText(DiaryFile("diaryinfo.nfo")))
    End Sub

    <Test>
    Public Sub OpenDiaryKeepsAnExistingInfo()
        Directory.CreateDirectory(Path.Combine(Folder, Name))
        ' A header with an extra line; Form2_Load checks only that the file exists, so it must
        ' leave this text untouched.
        File.WriteAllText(DiaryFile("diaryinfo.nfo"), "Diary Name: " & Name & vbNewLine & "Pages:3")
        OpenDiary()
        Assert.AreEqual("Diary Name: " & Name & vbNewLine & "Pages:3", File.ReadAllText(DiaryFile("diaryinfo.nfo")))
    End Sub

    <Test>
    Public Sub OpenDiaryWithEmptyNameOrCancelEndsTheProgram()
        ' OK is clicked with the text box left empty; both answers make InputBox return "".
        For Each button In {"OK", "Cancel"}
            ' On the second pass the default instance is disposed, so this reads a new Form2.
            Dim diary = Forms.Form2
            Reply(button)
            diary.Show()
            ' Close inside Load disposes the form before Show returns.
            Assert.IsTrue(diary.IsDisposed, button)
        Next
    End Sub

    <Test>
    Public Sub NewPageOpensTheEditorForTheDiary()
        Dim diary = OpenDiary()
        diary.Button1.PerformClick()
        Assert.IsFalse(diary.Visible)
        Assert.IsTrue(Forms.Form3.Visible)
        Assert.AreEqual("Diary Page Of " & Name, Forms.Form3.Label1.Text)
        ' CStr(Today) formats the date with the current culture, as the page label must.
        Assert.AreEqual(CStr(Today), Forms.Form3.Label2.Text)
    End Sub

    <Test>
    Public Sub TypingCountsCharacters()
        NewPage("Dear diary")
        ' "Dear diary" is 10 characters, space included.
        Assert.AreEqual("10", Page.Label4.Text)
    End Sub

    ''' <summary>Selects the page and clicks twice: the style is on after the first click, off after the second.</summary>
    Private Sub AssertTurnsOnAndOff(ByVal click As Action, ByVal isOn As Func(Of Font, Boolean))
        ' Both clicks act on the whole page, so the second click sees the style applied by the
        ' first.
        Page.RichTextBox1.SelectAll()
        click()
        Assert.IsTrue(isOn(Page.RichTextBox1.SelectionFont))
        click()
        Assert.IsFalse(isOn(Page.RichTextBox1.SelectionFont))
    End Sub

    <Test>
    Public Sub BoldTurnsOnAndOff()
        NewPage("Dear diary")
        ' The button pass ends with bold off, so the menu pass starts from the same state.
        AssertTurnsOnAndOff(AddressOf Page.Button2.PerformClick, Function(f) f.Bold)
        AssertTurnsOnAndOff(AddressOf Page.BoldToolStripMenuItem.PerformClick, Function(f) f.Bold)
    End Sub

    <Test>
    Public Sub UnderlineTurnsOnAndOff()
        NewPage("Dear diary")
        AssertTurnsOnAndOff(AddressOf Page.Button1.PerformClick, Function(f) f.Underline)
        AssertTurnsOnAndOff(AddressOf Page.UnderlineToolStripMenuItem.PerformClick, Function(f) f.Underline)
    End Sub

    <Test>
    Public Sub ItalicTurnsOnAndOff()
        NewPage("Dear diary")
        AssertTurnsOnAndOff(AddressOf Page.Button4.PerformClick, Function(f) f.Italic)
        AssertTurnsOnAndOff(AddressOf Page.ItalicToolStripMenuItem.PerformClick, Function(f) f.Italic)
    End Sub

    <Test>
    Public Sub BoldLeavesMixedFontsAlone()
        NewPage("Dear diary")
        Page.RichTextBox1.Select(0, 4)
        Page.Button2.PerformClick()
        ' Characters 2 to 6 are "ar di": the first two are bold and the rest are not, so the
        ' selection holds mixed fonts.
        Page.RichTextBox1.Select(2, 5)
        Page.Button2.PerformClick()
        ' Bold on the mixed selection must leave each part as it was: "Dear" stays bold and
        ' "diary" stays plain.
        Page.RichTextBox1.Select(0, 4)
        Assert.IsTrue(Page.RichTextBox1.SelectionFont.Bold)
        Page.RichTextBox1.Select(5, 5)
        Assert.IsFalse(Page.RichTextBox1.SelectionFont.Bold)
    End Sub

    <Test>
    Public Sub FontSetsThePickedFont()
        NewPage("Dear diary")
        Page.RichTextBox1.SelectAll()
        PickSize("20")
        ' Page.RichTextBox1.SelectAll() above means the size of 20 applies to the whole page.
        Page.Button11.PerformClick()
        Assert.AreEqual(20, Page.RichTextBox1.SelectionFont.Size)
        Page.RichTextBox1.Select(0, 4)
        PickSize("12")
        Page.FontToolStripMenuItem.PerformClick()
        Assert.AreEqual(12, Page.RichTextBox1.SelectionFont.Size)
        ' "diary" still carries the size-20 font, which must remain usable after a second font is
        ' picked for "Dear".
        Page.RichTextBox1.Select(5, 5)
        Assert.DoesNotThrow(Sub() Page.RichTextBox1.SelectionFont.GetHeight(), "the font picked first is still usable")
    End Sub

    <Test>
    Public Sub ReplaceAllWordsReplacesEveryOccurrence()
        NewPage("a cat and a cat")
        ' The first prompt asks for the word to find, the second for its replacement, so the two
        ' Types are queued in that order.
        Type("cat")
        Type("dog")
        Page.Button3.PerformClick()
        Assert.AreEqual("a dog and a dog", Page.RichTextBox1.Text)
        Type("dog")
        Type("cow")
        Page.ReplaceWordsToolStripMenuItem.PerformClick()
        Assert.AreEqual("a cow and a cow", Page.RichTextBox1.Text)
    End Sub

    <Test>
    Public Sub ReplaceOfAMissingOrEmptyWordIsNotFound()
        NewPage("a cat")
        Type("dog")
        Page.Button3.PerformClick()
        Type("")
        Page.ReplaceWordsToolStripMenuItem.PerformClick()
        ' Skip(1) drops the diary-name prompt. Each click gets a single reply, so the "Not
        ' found...!" box that follows is closed by the timer, and TearDown's empty-queue check
        ' shows no replacement prompt appeared.
        Assert.AreEqual({"Word", "Not found...!", "Word", "Not found...!"}, Captions.Skip(1))
        Assert.AreEqual("a cat", Page.RichTextBox1.Text)
    End Sub

    <Test>
    Public Sub ReplaceWithATextHoldingTheWordEnds()
        NewPage("a a")
        Type("a")
        ' The replacement contains the word, so a search that rescanned the new text would never
        ' end; "bab bab" means each original "a" was replaced exactly once.
        Type("bab")
        Page.Button3.PerformClick()
        Assert.AreEqual("bab bab", Page.RichTextBox1.Text)
    End Sub

    Private Sub SaveAs(ByVal file As String, ByVal type As Integer)
        Reply("Save", Sub(f)
                          ' Exact type match leaves out controls derived from ComboBox; the box
                          ' with two items is the file type list (0 rich text, 1 plain text), and
                          ' the other takes the file name.
                          Dim boxes = f.Controls.OfType(Of ComboBox).Where(Function(c) c.GetType() Is GetType(ComboBox))
                          boxes.First(Function(c) c.Items.Count = 2).SelectedIndex = type
                          boxes.First(Function(c) c.Items.Count <> 2).Text = file
                      End Sub)
    End Sub

    <Test>
    Public Sub SaveWritesRichTextOrPlainText()
        NewPage("Dear diary")
        Dim clicks As Action() = {AddressOf Page.Button5.PerformClick, AddressOf Page.SaveAsToolStripMenuItem.PerformClick}
        For i = 0 To 1
            SaveAs(DiaryFile(i & ".rtf"), 0)
            clicks(i)()
            StringAssert.StartsWith("{\rtf", File.ReadAllText(DiaryFile(i & ".rtf")))
            SaveAs(DiaryFile(i & ".txt"), 1)
            clicks(i)()
            ' A cancelled save must leave the .txt written just before untouched.
            Reply("Cancel")
            clicks(i)()
            ' The plain text is read back as UTF-16, and Trim drops any trailing line break.
            Assert.AreEqual("Dear diary", File.ReadAllText(DiaryFile(i & ".txt"), Text.Encoding.Unicode).Trim())
        Next
    End Sub

    ''' <summary>Presses a shortcut in the page: the focused text box hands it on as a key press does.</summary>
    Private Sub Press(ByVal keys As Keys)
        ' The message carries only the key code without modifier bits, as a real key message does,
        ' while keys passes the full combination.
        Dim key = Message.Create(Page.RichTextBox1.Handle, &H100, New IntPtr(keys And Keys.KeyCode), IntPtr.Zero)
        ' ProcessCmdKey is protected, so reflection is used; the call goes to the text box's own
        ' version, which passes the key up to the form and its menu shortcuts.
        GetType(Control).GetMethod("ProcessCmdKey", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Page.RichTextBox1, {key, keys})
    End Sub

    <Test>
    Public Sub CopyToClipboardCopiesTheSelection()
        NewPage("Dear diary")
        Page.RichTextBox1.Select(5, 5)
        Page.Button6.PerformClick()
        Assert.AreEqual("diary", Clipboard.GetText())
        Press(Keys.Control Or Keys.C)
        ' Left alignment shows that Ctrl+C reached no alignment command.
        Assert.AreEqual(HorizontalAlignment.Left, Page.RichTextBox1.SelectionAlignment, "Ctrl+C is the copy key")
    End Sub

    <Test>
    Public Sub CopyToClipboardWithNoSelectionSaysSo()
        Clipboard.SetText("before")
        NewPage("Dear diary")
        Page.RichTextBox1.Select(0, 0)
        Reply("OK")
        Page.Button6.PerformClick()
        Assert.AreEqual("Text Select", Captions.Last())
        ' With nothing selected, only the "Text Select" message appears and the clipboard is not
        ' touched.
        Assert.AreEqual("before", Clipboard.GetText())
    End Sub

    <Test>
    Public Sub CopyFromClipboardAppendsItsText()
        Clipboard.SetText("pasted")
        NewPage("Dear diary")
        Page.RichTextBox1.Select(0, 4)
        Page.Button2.PerformClick()
        Page.Button7.PerformClick()
        Assert.AreEqual("Dear diary pasted", Page.RichTextBox1.Text)
        Page.RichTextBox1.Select(0, 4)
        ' The paste appends with a space and must keep the bold already on "Dear".
        Assert.IsTrue(Page.RichTextBox1.SelectionFont.Bold, "the page keeps its formatting")
    End Sub

    <Test>
    Public Sub DeleteAllEmptiesThePageOnlyAfterYes()
        NewPage("Dear diary")
        Reply("No")
        Page.Button8.PerformClick()
        Assert.AreEqual("Dear diary", Page.RichTextBox1.Text)
        Reply("Yes")
        Page.Button8.PerformClick()
        Assert.AreEqual("", Page.RichTextBox1.Text)
    End Sub

    <Test>
    Public Sub AlignmentSetsRightOrCenter()
        NewPage("Dear diary")
        Page.Button12.PerformClick()
        Assert.AreEqual(HorizontalAlignment.Right, Page.RichTextBox1.SelectionAlignment)
        ' The button label swaps so that it names the next direction.
        Assert.AreEqual("Left to right", Page.Button12.Text)
        Page.Button13.PerformClick()
        Assert.AreEqual(HorizontalAlignment.Center, Page.RichTextBox1.SelectionAlignment)
        Page.RightToLeftToolStripMenuItem.PerformClick()
        Assert.AreEqual(HorizontalAlignment.Right, Page.RichTextBox1.SelectionAlignment)
        Page.CenterToolStripMenuItem.PerformClick()
        Assert.AreEqual(HorizontalAlignment.Center, Page.RichTextBox1.SelectionAlignment)
    End Sub

    <Test>
    Public Sub AlignmentBackToLeftResetsTheButton()
        NewPage("Dear diary")
        Page.Button12.PerformClick()
        Page.Button12.PerformClick()
        Assert.AreEqual(HorizontalAlignment.Left, Page.RichTextBox1.SelectionAlignment)
        Assert.AreEqual("Right to left", Page.Button12.Text)
        Page.RightToLeftToolStripMenuItem.PerformClick()
        Assert.AreEqual("Left to right", Page.Button12.Text)
        Page.LeftToRightToolStripMenuItem.PerformClick()
        Assert.AreEqual(HorizontalAlignment.Left, Page.RichTextBox1.SelectionAlignment)
        Assert.AreEqual("Right to left", Page.Button12.Text)
    End Sub

    <Test>
    Public Sub FinishStoresTheFirstPage()
        NewPage("Dear diary")
        Reply("Yes")
        Page.Button9.PerformClick()
        ' A first page adds "Pages:1" on a new line under the header.
        Assert.AreEqual("Diary Name: " & Name & vbNewLine & "Pages:1", File.ReadAllText(DiaryFile("diaryinfo.nfo")))
        StringAssert.Contains("Dear diary", File.ReadAllText(DiaryFile("Page1.rtf")))
        Assert.AreEqual(CStr(Today), File.ReadAllText(DiaryFile("Page1.date")))
        Assert.AreEqual({"Page 1"}, Forms.Form2.ListBox1.Items)
        Assert.AreEqual({CStr(Today)}, Forms.Form2.ListBox2.Items)
        Assert.IsTrue(Page.IsDisposed)
        Assert.IsTrue(Forms.Form2.Visible)
    End Sub

    <Test>
    Public Sub FinishFromTheFileMenuStoresTheFirstPage()
        NewPage("Dear diary")
        Reply("Yes")
        Page.FinishToolStripMenuItem.PerformClick()
        Assert.AreEqual("Diary Name: " & Name & vbNewLine & "Pages:1", File.ReadAllText(DiaryFile("diaryinfo.nfo")))
        StringAssert.Contains("Dear diary", File.ReadAllText(DiaryFile("Page1.rtf")))
        Assert.AreEqual({"Page 1"}, Forms.Form2.ListBox1.Items)
    End Sub

    <Test>
    Public Sub FinishStoresTheFollowingPages()
        Directory.CreateDirectory(Path.Combine(Folder, Name))
        ' A page count of 1 makes the next page number 2.
        File.WriteAllText(DiaryFile("diaryinfo.nfo"), "Diary Name: " & Name & vbNewLine & "Pages:1")
        NewPage("Second page")
        Reply("Yes")
        Page.Button9.PerformClick()
        Assert.AreEqual("Diary Name: " & Name & vbNewLine & "Pages:2", File.ReadAllText(DiaryFile("diaryinfo.nfo")))
        StringAssert.Contains("Second page", File.ReadAllText(DiaryFile("Page2.rtf")))
        Assert.IsTrue(File.Exists(DiaryFile("Page2.date")))
        NewPage("Third page")
        Reply("Yes")
        Page.FinishToolStripMenuItem.PerformClick()
        Assert.AreEqual("Diary Name: " & Name & vbNewLine & "Pages:3", File.ReadAllText(DiaryFile("diaryinfo.nfo")))
        StringAssert.Contains("Third page", File.ReadAllText(DiaryFile("Page3.rtf")))
        ' Only pages finished in this session are listed; Page1 from the prepared header is not.
        Assert.AreEqual({"Page 2", "Page 3"}, Forms.Form2.ListBox1.Items)
        Assert.AreEqual(2, Forms.Form2.ListBox2.Items.Count)
    End Sub

    <Test>
    Public Sub FinishAnsweredNoChangesNothing()
        NewPage("Dear diary")
        Reply("No")
        Page.Button9.PerformClick()
        ' A No answer writes no page file and leaves the header as it was.
        Assert.AreEqual({"diaryinfo.nfo"}, Directory.GetFiles(Path.Combine(Folder, Name)).Select(Function(f) Path.GetFileName(f)))
        Assert.AreEqual("Diary Name: " & Name, File.ReadAllText(DiaryFile("diaryinfo.nfo")))
        Assert.IsTrue(Page.Visible)
    End Sub

    <Test>
    Public Sub CloseEndsThePageWithoutStoringIt()
        NewPage("Dear diary")
        Reply("Yes")
        Page.Button10.PerformClick()
        Assert.IsTrue(Page.IsDisposed)
        Assert.IsTrue(Forms.Form2.Visible)
        NewPage("Dear diary")
        Reply("Yes")
        Page.ExitToolStripMenuItem.PerformClick()
        Assert.IsTrue(Page.IsDisposed)
        ' Close, from the button or from the menu, stores no page file and lists no page.
        Assert.AreEqual({"diaryinfo.nfo"}, Directory.GetFiles(Path.Combine(Folder, Name)).Select(Function(f) Path.GetFileName(f)))
        Assert.IsEmpty(Forms.Form2.ListBox1.Items)
    End Sub
End Class
