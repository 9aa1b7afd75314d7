Imports System.IO
Imports System.Reflection
Imports WindowsApplication1
Imports Xunit

''' <summary>
''' Drives a shown Form1 through its menu items and its text box, as a user does. Dialogs and
''' message boxes are answered OK.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    Private ReadOnly form As New Form1()
    ''' <summary>
    ''' Each test gets its own instance under xUnit, so every test has a fresh form and a fresh,
    ''' uniquely named temporary folder.
    ''' </summary>
    Private ReadOnly folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName

    Public Sub New()
        ' Showing the form creates its window and the text box's handle, which TypeKeys and the
        ' dialogs need.
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
        ' The form is disposed first, then the folder and any files the test wrote are deleted
        ' recursively.
        Directory.Delete(folder, True)
    End Sub

    ''' <summary>Clicks the item and answers OK, through the default button where there is one, or
    ''' else the given answer, to each modal form that it opens.</summary>
    Private Sub ClickAnswering(item As ToolStripMenuItem, Optional answer As DialogResult = DialogResult.OK)
        ' The WinForms timer ticks on the UI thread. A modal ShowDialog keeps pumping messages, so
        ' Tick fires while the dialog is open, even though PerformClick has not returned yet.
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       ' The list is copied first, because closing a dialog
                                       ' changes Application.OpenForms during the loop.
                                       For Each dialog In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal).ToList()
                                           ' Any answer other than OK is set directly, which
                                           ' closes the modal form with that result without
                                           ' running its buttons.
                                           If dialog.AcceptButton Is Nothing Or answer <> DialogResult.OK Then
                                               dialog.DialogResult = answer
                                           Else
                                               ' Clicking the default button runs its Click
                                               ' handler, so whatever the dialog does on OK still
                                               ' happens.
                                               dialog.AcceptButton.PerformClick()
                                           End If
                                       Next
                                   End Sub
            timer.Start()
            ' This blocks until every dialog it opened has been answered. The Using block then
            ' disposes the timer, so no later dialog is answered.
            item.PerformClick()
        End Using
    End Sub

    ''' <summary>Types each character into the text box as a keystroke: its window procedure gets
    ''' WM_CHAR, which raises KeyPress and then inserts the character, raising TextChanged.</summary>
    Private Sub TypeKeys(keys As String)
        ' WndProc is protected, so it is found by reflection on Control. Invoke dispatches to the
        ' text box's own override.
        Dim wndProc = GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance)
        For Each key In keys
            ' The character code goes in wParam and lParam is zero, one message per character in
            ' order.
            wndProc.Invoke(form.RichTextBox1, {Message.Create(form.RichTextBox1.Handle, &H102, New IntPtr(AscW(key)), IntPtr.Zero)})
        Next
    End Sub

    Private Function OpenFile(text As String) As String
        ' The name is fixed, so a second OpenFile in the same test overwrites the same file.
        Dim file = Path.Combine(folder, "a.txt")
        IO.File.WriteAllText(file, text)
        ' Presetting the name means answering OK opens this file.
        form.OpenFileDialog1.FileName = file
        ClickAnswering(form.開くToolStripMenuItem)
        Return file
    End Function

    <Fact>
    Public Sub StartShowsUntitledTitleAndCalculatorOn()
        Assert.Equal("無題 - 真メモ帳", form.Text)
        Assert.Equal("計算機能オン", form.ToolStripStatusLabel1.Text)
    End Sub

    <Fact>
    Public Sub NewFileEmptiesTextAndForgetsPath()
        Dim file = OpenFile("kept")
        form.新規作成ToolStripMenuItem.PerformClick()
        Assert.Equal("", form.RichTextBox1.Text)
        Assert.Equal("無題 - 真メモ帳", form.Text)
        form.RichTextBox1.Text = "new"
        ClickAnswering(form.上書き保存ToolStripMenuItem)
        ' The earlier file still holds its text, so after a new file the overwrite save no longer
        ' targets the old path.
        Assert.Equal("kept", IO.File.ReadAllText(file))
    End Sub

    <Fact>
    Public Sub OpenLoadsTheFileAndShowsItsPath()
        Dim file = OpenFile("hello")
        Assert.Equal("hello", form.RichTextBox1.Text)
        Assert.Equal(file, form.Text)
        form.RichTextBox1.Text = "edited"
        ' A cancelled open leaves the edited text untouched.
        ClickAnswering(form.開くToolStripMenuItem, DialogResult.Cancel)
        Assert.Equal("edited", form.RichTextBox1.Text)
    End Sub

    <Fact>
    Public Sub SaveAsWritesTheTextAndShowsThePath()
        Dim file = Path.Combine(folder, "b.txt")
        form.RichTextBox1.Text = "saved"
        form.SaveFileDialog1.FileName = file
        ClickAnswering(form.保存ToolStripMenuItem)
        Assert.Equal("saved", IO.File.ReadAllText(file))
        Assert.Equal(file, form.Text)
        form.RichTextBox1.Text = "edited"
        ' A cancelled save-as does not rewrite the file.
        ClickAnswering(form.保存ToolStripMenuItem, DialogResult.Cancel)
        Assert.Equal("saved", IO.File.ReadAllText(file))
    End Sub

    <Fact>
    Public Sub OverwriteSaveWritesToTheCurrentPath()
        Dim file = OpenFile("old")
        form.RichTextBox1.Text = "new"
        ' This is clicked without ClickAnswering, because it is expected to open no dialog; a
        ' modal one would block the test.
        form.上書き保存ToolStripMenuItem.PerformClick()
        Assert.Equal("new", IO.File.ReadAllText(file))
    End Sub

    <Fact>
    Public Sub CopyCutAndPasteGoThroughTheClipboard()
        form.RichTextBox1.Text = "abc"
        form.RichTextBox1.Select(0, 1)
        form.コピーToolStripMenuItem.PerformClick()
        Assert.Equal("a", Clipboard.GetText())
        form.RichTextBox1.Select(1, 1)
        form.切り取りToolStripMenuItem.PerformClick()
        Assert.Equal("ac", form.RichTextBox1.Text)
        Assert.Equal("b", Clipboard.GetText())
        Clipboard.SetText("d")
        ' An empty selection at index 2 puts the caret at the end, so the paste appends.
        form.RichTextBox1.Select(2, 0)
        form.貼り付けToolStripMenuItem.PerformClick()
        Assert.Equal("acd", form.RichTextBox1.Text)
    End Sub

    <Fact>
    Public Sub BaseConversionsWriteEachCodeAndRestorePutsTheTextBack()
        form.RichTextBox1.Text = "AB"
        ' Each character code is written with no separator. For example, A is 65, which is 1000001
        ' in binary, 101 in octal and 41 in hex; B is 66, giving 1000010, 102 and 42.
        For Each conversion In {(form.進数ToolStripMenuItem, "10000011000010"), (form.進数ToolStripMenuItem1, "101102"), (form.進数ToolStripMenuItem2, "4142")}
            conversion.Item1.PerformClick()
            Assert.Equal(conversion.Item2, form.RichTextBox1.Text)
            form.戻すToolStripMenuItem.PerformClick()
            Assert.Equal("AB", form.RichTextBox1.Text)
        Next
        ' Copying the converted text must not stop the restore item from bringing back the text
        ' from before the conversion.
        form.進数ToolStripMenuItem2.PerformClick()
        form.RichTextBox1.SelectAll()
        form.コピーToolStripMenuItem.PerformClick()
        form.戻すToolStripMenuItem.PerformClick()
        Assert.Equal("AB", form.RichTextBox1.Text)
        form.進数ToolStripMenuItem2.PerformClick()
        form.RichTextBox1.SelectAll()
        form.切り取りToolStripMenuItem.PerformClick()
        ' After the converted text is cut, the hex conversion item stays enabled.
        Assert.True(form.進数ToolStripMenuItem2.Enabled)
    End Sub

    <Fact>
    Public Sub RomajiConvertsKanaAndContractedSoundsAndRestorePutsTheTextBack()
        ' Hiragana and katakana, contracted sounds and the voiced ギュ are mixed, and the spaces are
        ' kept in the output.
        form.RichTextBox1.Text = "きゃ きゅ かな ギュ カタカナ"
        form.英語ToolStripMenuItem.PerformClick()
        Assert.Equal("kya kyu kana gyu katakana", form.RichTextBox1.Text)
        form.戻すToolStripMenuItem.PerformClick()
        Assert.Equal("きゃ きゅ かな ギュ カタカナ", form.RichTextBox1.Text)
    End Sub

    <Fact>
    Public Sub FontAndColourComeFromTheirDialogs()
        form.FontDialog1.Font = New Drawing.Font(form.RichTextBox1.Font.FontFamily, 20)
        ClickAnswering(form.フォントFToolStripMenuItem)
        Assert.Equal(20, form.RichTextBox1.Font.Size)
        form.ColorDialog1.Color = Drawing.Color.Red
        ClickAnswering(form.カラーCToolStripMenuItem)
        ' Colours are compared by ARGB, since a named Color differs from an equal one built from
        ' values.
        Assert.Equal(Drawing.Color.Red.ToArgb(), form.RichTextBox1.ForeColor.ToArgb())
    End Sub

    <Fact>
    Public Sub TypingAnExpressionThenEqualsWritesTheResultOnce()
        TypeKeys("12+3=")
        Assert.Equal("12+3=15", form.RichTextBox1.Text)
    End Sub

    <Fact>
    Public Sub CalculatorFoldsLeftToRightAndWritesNothingWhileOff()
        ' Operators apply in typed order with no precedence. For example, 1+2*3-4 is (1+2)=3, then
        ' 3*3=9, then 9-4=5. 2.05*2 gives 4.1, and a lone number returns itself.
        For Each expression In {("1+2+3-1=", "5"), ("1+2*3-4=", "5"), ("2+3*4=", "20"), ("2.05*2=", "4.1"), ("9=", "9")}
            ' Each expression starts from an empty box, so the expected text is the expression
            ' followed by its result.
            form.RichTextBox1.Text = ""
            TypeKeys(expression.Item1)
            Assert.Equal(expression.Item1 & expression.Item2, form.RichTextBox1.Text)
        Next
        ' The calculator starts on, so one click turns it off for the final check.
        form.計算AToolStripMenuItem.PerformClick()
        form.RichTextBox1.Text = ""
        TypeKeys("1+2=")
        Assert.Equal("1+2=", form.RichTextBox1.Text)
    End Sub

    <Fact>
    Public Sub CalculatorMenuTurnsTheCalculatorOffAndOn()
        form.計算AToolStripMenuItem.PerformClick()
        Assert.Equal("計算機能オフ", form.ToolStripStatusLabel1.Text)
        form.計算AToolStripMenuItem.PerformClick()
        Assert.Equal("計算機能オン", form.ToolStripStatusLabel1.Text)
    End Sub
End Class
