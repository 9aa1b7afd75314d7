''' <summary>
''' A Windows Forms text editor built on one form: it loads and saves the box's text, turns that
''' text into character codes or romaji, and runs a small calculator from the keys typed into it.
''' The file commands share myFile: opening and save-as set it, overwrite-save needs it, and new
''' clears it. Each conversion first copies the text into RichTextBox2 and disables the other
''' conversions, so 戻す can restore that copy; cut and paste turn 戻す off again. While sflg is on,
''' KeyPress builds num1, num2 and ans from typed digits and operators and sets equalFlg on "=";
''' TextChanged then inserts the result after the "=" and clears the calculator state.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' Path the text is tied to. An empty string means nothing has been opened or saved yet, and
    ''' 上書き保存 checks for that before writing.
    ''' </summary>
    Dim myFile As String = ""
    Dim result As Integer
    Dim sum As Integer
    ''' <summary>
    ''' First operand, built from digits typed before any operator key. It is also the only value
    ''' that "=" shows when no operator was typed.
    ''' </summary>
    Dim num1 As Single = 0
    ''' <summary>
    ''' Operand typed after an operator. Each later operator key folds it into ans and sets it back
    ''' to 0, so the next digits start a fresh number.
    ''' </summary>
    Dim num2 As Single = 0
    ''' <summary>
    ''' Running result. The first operator copies num1 into it, and later operators and "=" combine
    ''' it with num2 from left to right, with no precedence between operators.
    ''' </summary>
    Dim ans As Single = 0
    ''' <summary>
    ''' Pending-operator flags for +, -, * and /. The key handlers keep at most one of them set:
    ''' when a different operator follows, they clear the old flag. While any flag is set, digits go
    ''' to num2.
    ''' </summary>
    Dim pflg As Boolean = False
    Dim mflg As Boolean = False
    Dim kflg As Boolean = False
    Dim wflg As Boolean = False
    ''' <summary>
    ''' Set once a later operator has folded num2 into ans. The digit branches treat both of its
    ''' values the same way, so it does not change where a digit goes.
    ''' </summary>
    Dim tflg As Boolean = False
    ''' <summary>
    ''' Calculator switch, on at start. When it is False, KeyPress returns at once and keys only
    ''' edit the text.
    ''' </summary>
    Dim sflg As Boolean = True
    ''' <summary>
    ''' True after "." for the operand being typed, so digits are added as fractions scaled by dec.
    ''' Every operator key and "=" clear it.
    ''' </summary>
    Dim nflg As Boolean = False
    ''' <summary>
    ''' Place value of the next digit after ".": 0.1, then 0.01 and so on.
    ''' </summary>
    Dim dec As Single = 0.1
    ''' <summary>
    ''' Starts with an empty untitled document. Because sflg starts True, the status bar reports the
    ''' calculator as on.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call newFile()


        If (sflg = True) Then
            ToolStripStatusLabel1.Text = "計算機能オン"
        End If
    End Sub
    ''' <summary>
    ''' Opening replaces the whole text with the file's contents and, through myFileLoad, sets the
    ''' window title to the path.
    ''' </summary>
    Private Sub 開くToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 開くToolStripMenuItem.Click
        ' All files are offered, and whatever the file type, its contents are read in as text.
        OpenFileDialog1.Filter = "*.*|*.*"

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            myFile = OpenFileDialog1.FileName
        Else
            ' Cancel keeps the current text and path.
            Return
        End If
        ' A path is only assigned in the OK branch above, so this check only guards against an
        ' empty file name.
        If myFile <> "" Then
            Call myFileLoad()
        End If

    End Sub
    ''' <summary>
    ''' Links KeyPress to TextChanged. KeyPress runs before the typed "=" is put into the box, so
    ''' the result is written later, in TextChanged, once the "=" is already there.
    ''' </summary>
    Private equalFlg As Boolean = False

    Private Sub OpenFileDialog1_FileOk(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk
        If OpenFileDialog1.ReadOnlyChecked = True Then
            Return
        End If
    End Sub

    Private Sub SaveFileDialog1_FileOk(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles SaveFileDialog1.FileOk

    End Sub

    Private Sub MenuStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles MenuStrip1.ItemClicked

    End Sub

    ''' <summary>
    ''' Uses the same newFile reset that runs at start-up.
    ''' </summary>
    Private Sub 新規作成ToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles 新規作成ToolStripMenuItem.Click
        Call newFile()
    End Sub

    Private Sub 保存ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 保存ToolStripMenuItem.Click
        ' Save always asks for a name, even when myFile is already set. 上書き保存 is the command that
        ' writes to the current path without asking.
        SaveFileDialog1.Filter = "*.*|*.*"


        ' Only OK takes a new path, and Cancel writes nothing.
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            myFile = SaveFileDialog1.FileName
        Else
            Return
        End If
        If myFile <> "" Then
            Call myFileSave()
        End If
    End Sub

    ''' <summary>
    ''' Clears the text and the path, so the next 上書き保存 asks for a name. The calculator state and
    ''' the RichTextBox2 snapshot are left as they are.
    ''' </summary>
    Private Sub newFile()
        RichTextBox1.Text = ""
        myFile = ""
        Me.Text = "無題 - 真メモ帳"
    End Sub
    ''' <summary>
    ''' Reads whatever myFile holds; the callers check it for an empty string before calling.
    ''' </summary>
    Private Sub myFileLoad()
        Try
            ' Reads with Encoding.Default, the same encoding myFileSave writes with. On any error
            ' a message box appears and the text and title stay as they were, though myFile
            ' already holds the new path.
            RichTextBox1.Text = My.Computer.FileSystem.ReadAllText(myFile, System.Text.Encoding.Default)
            Me.Text = myFile
        Catch ex As Exception
            MsgBox("読み込めません")
        End Try
    End Sub
    ''' <summary>
    ''' Writes to myFile as set by the caller; both save commands check it for an empty string
    ''' first.
    ''' </summary>
    Private Sub myFileSave()
        Try
            ' Passing False for append overwrites the whole file with the box's text. The title
            ' switches to the path only if the write succeeds.
            My.Computer.FileSystem.WriteAllText(myFile, RichTextBox1.Text, False, System.Text.Encoding.Default)
            Me.Text = myFile
        Catch ex As Exception
            MsgBox("読み込めません")
        End Try
    End Sub

    Private Sub 上書き保存ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 上書き保存ToolStripMenuItem.Click
        ' Writes straight to the current path. With no path yet, it only shows a message pointing
        ' to the save-as command.
        If myFile <> "" Then
            Call myFileSave()
        Else

            MsgBox("[名前を付けて保存]ボタンを使ってください。")
        End If
    End Sub
    ''' <summary>
    ''' Replaces the text with the binary code of each character and keeps the original in
    ''' RichTextBox2 for 戻す. It then disables every conversion until 戻す, so a second conversion
    ''' cannot overwrite that snapshot. Codes are joined with no separator, so "AB" gives 1000001
    ''' and 1000010 run together as "10000011000010".
    ''' </summary>
    Private Sub 進数ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 進数ToolStripMenuItem.Click
        RichTextBox2.Text = RichTextBox1.Text
        RichTextBox1.Text = ""
        Dim a As Integer
        ' Mid is 1-based, hence a + 1 for a loop counting from 0. An empty text runs the loop zero
        ' times and leaves the box empty.
        For a = 0 To Len(RichTextBox2.Text) - 1
            Dim c As Integer
            ' Asc gives the character's code in the system's ANSI code page, and
            ' Convert.ToString(c, 2) writes that code in base 2 without leading zeros.
            c = Asc(Mid(RichTextBox2.Text, a + 1, 1))
            RichTextBox1.Text = RichTextBox1.Text & Convert.ToString(c, 2)
        Next
        英語ToolStripMenuItem.Enabled = False
        進数ToolStripMenuItem1.Enabled = False
        進数ToolStripMenuItem2.Enabled = False
        進数ToolStripMenuItem.Enabled = False
        戻すToolStripMenuItem.Enabled = True

    End Sub

    ''' <summary>
    ''' Restores the text saved by the last conversion and re-enables the conversion items. 戻す stays
    ''' enabled, so choosing it again restores the same snapshot and drops any edits made since.
    ''' </summary>
    Private Sub 戻すToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 戻すToolStripMenuItem.Click
        RichTextBox1.Text = RichTextBox2.Text
        英語ToolStripMenuItem.Enabled = True
        進数ToolStripMenuItem1.Enabled = True
        進数ToolStripMenuItem2.Enabled = True
        進数ToolStripMenuItem.Enabled = True

    End Sub

    ''' <summary>
    ''' Same steps as the binary conversion but in base 8: "A" (code 65) becomes "101". It also
    ''' snapshots into RichTextBox2 and locks the other conversions until 戻す.
    ''' </summary>
    Private Sub 進数ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 進数ToolStripMenuItem1.Click
        RichTextBox2.Text = RichTextBox1.Text
        RichTextBox1.Text = ""
        Dim a As Integer
        For a = 0 To Len(RichTextBox2.Text) - 1
            Dim c As Integer
            c = Asc(Mid(RichTextBox2.Text, a + 1, 1))
            RichTextBox1.Text = RichTextBox1.Text & Convert.ToString(c, 8)
        Next
        英語ToolStripMenuItem.Enabled = False
        進数ToolStripMenuItem1.Enabled = False
        進数ToolStripMenuItem2.Enabled = False
        進数ToolStripMenuItem.Enabled = False
        戻すToolStripMenuItem.Enabled = True
    End Sub

    ''' <summary>
    ''' Base-16 version. Hex writes upper-case digits, so "A" (65) becomes "41" and "AB" becomes
    ''' "4142", again with no separator between codes.
    ''' </summary>
    Private Sub 進数ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 進数ToolStripMenuItem2.Click
        RichTextBox2.Text = RichTextBox1.Text
        RichTextBox1.Text = ""
        Dim a As Integer
        For a = 0 To Len(RichTextBox2.Text) - 1
            Dim c As Integer
            c = Asc(Mid(RichTextBox2.Text, a + 1, 1))
            RichTextBox1.Text = RichTextBox1.Text & Hex(c)
        Next
        英語ToolStripMenuItem.Enabled = False
        進数ToolStripMenuItem1.Enabled = False
        進数ToolStripMenuItem2.Enabled = False
        進数ToolStripMenuItem.Enabled = False
        戻すToolStripMenuItem.Enabled = True
    End Sub

    ''' <summary>
    ''' Turns kana into romaji by plain string replacement over the whole text, hiragana first and
    ''' then katakana. The menu items are disabled before any change, as in the code conversions.
    ''' </summary>
    Private Sub 英語ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 英語ToolStripMenuItem.Click
        英語ToolStripMenuItem.Enabled = False
        進数ToolStripMenuItem1.Enabled = False
        進数ToolStripMenuItem2.Enabled = False
        進数ToolStripMenuItem.Enabled = False
        戻すToolStripMenuItem.Enabled = True

        ' The snapshot is taken before the first Replace so that 戻す gets the untouched text.
        RichTextBox2.Text = RichTextBox1.Text
        ' The two-kana combinations come before the single kana. If ぎ were replaced first, ぎゃ
        ' would become "giゃ" and the small ゃ would be left behind. For example, きょう becomes "kyo"
        ' + う and then "kyou".
        RichTextBox1.Text = RichTextBox1.Text.Replace("ぎゃ", "gya")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ぎゅ", "gyu")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ぎょ", "gyo")
        RichTextBox1.Text = RichTextBox1.Text.Replace("きゃ", "kya")
        RichTextBox1.Text = RichTextBox1.Text.Replace("きゅ", "kyu")
        RichTextBox1.Text = RichTextBox1.Text.Replace("きょ", "kyo")
        RichTextBox1.Text = RichTextBox1.Text.Replace("しゃ", "sya")
        RichTextBox1.Text = RichTextBox1.Text.Replace("しゅ", "syu")
        RichTextBox1.Text = RichTextBox1.Text.Replace("しょ", "syo")
        RichTextBox1.Text = RichTextBox1.Text.Replace("じゃ", "zya")
        RichTextBox1.Text = RichTextBox1.Text.Replace("じゅ", "zyu")
        RichTextBox1.Text = RichTextBox1.Text.Replace("じょ", "zyo")
        RichTextBox1.Text = RichTextBox1.Text.Replace("びゃ", "bya")
        RichTextBox1.Text = RichTextBox1.Text.Replace("びゅ", "byu")
        RichTextBox1.Text = RichTextBox1.Text.Replace("びょ", "byo")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ひゃ", "hya")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ひゅ", "hyu")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ひょ", "hyo")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ぴゃ", "pya")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ぴゅ", "pyu")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ぴょ", "pyo")
        ' Each assignment rewrites the whole Text and raises TextChanged, which returns at once
        ' while equalFlg is False.
        RichTextBox1.Text = RichTextBox1.Text.Replace("あ", "a")
        RichTextBox1.Text = RichTextBox1.Text.Replace("い", "i")
        RichTextBox1.Text = RichTextBox1.Text.Replace("う", "u")
        RichTextBox1.Text = RichTextBox1.Text.Replace("え", "e")
        RichTextBox1.Text = RichTextBox1.Text.Replace("お", "o")
        RichTextBox1.Text = RichTextBox1.Text.Replace("か", "ka")
        RichTextBox1.Text = RichTextBox1.Text.Replace("き", "ki")
        RichTextBox1.Text = RichTextBox1.Text.Replace("く", "ku")
        RichTextBox1.Text = RichTextBox1.Text.Replace("け", "ke")
        RichTextBox1.Text = RichTextBox1.Text.Replace("こ", "ko")
        RichTextBox1.Text = RichTextBox1.Text.Replace("さ", "sa")
        RichTextBox1.Text = RichTextBox1.Text.Replace("し", "si")
        RichTextBox1.Text = RichTextBox1.Text.Replace("す", "su")
        RichTextBox1.Text = RichTextBox1.Text.Replace("せ", "se")
        RichTextBox1.Text = RichTextBox1.Text.Replace("そ", "so")
        RichTextBox1.Text = RichTextBox1.Text.Replace("た", "ta")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ち", "ti")
        RichTextBox1.Text = RichTextBox1.Text.Replace("つ", "tu")
        RichTextBox1.Text = RichTextBox1.Text.Replace("て", "te")
        RichTextBox1.Text = RichTextBox1.Text.Replace("と", "to")
        RichTextBox1.Text = RichTextBox1.Text.Replace("な", "na")
        RichTextBox1.Text = RichTextBox1.Text.Replace("に", "ni")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ぬ", "nu")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ね", "ne")
        RichTextBox1.Text = RichTextBox1.Text.Replace("の", "no")
        RichTextBox1.Text = RichTextBox1.Text.Replace("は", "ha")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ひ", "hi")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ふ", "hu")
        RichTextBox1.Text = RichTextBox1.Text.Replace("へ", "he")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ほ", "ho")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ま", "ma")
        RichTextBox1.Text = RichTextBox1.Text.Replace("み", "mi")
        RichTextBox1.Text = RichTextBox1.Text.Replace("む", "mu")
        RichTextBox1.Text = RichTextBox1.Text.Replace("め", "me")
        RichTextBox1.Text = RichTextBox1.Text.Replace("も", "mo")
        RichTextBox1.Text = RichTextBox1.Text.Replace("や", "ya")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ゆ", "yu")
        RichTextBox1.Text = RichTextBox1.Text.Replace("よ", "yo")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ら", "ra")
        RichTextBox1.Text = RichTextBox1.Text.Replace("り", "ri")
        RichTextBox1.Text = RichTextBox1.Text.Replace("る", "ru")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ろ", "ro")
        RichTextBox1.Text = RichTextBox1.Text.Replace("わ", "wa")
        RichTextBox1.Text = RichTextBox1.Text.Replace("を", "wo")
        ' ん maps to "nn". Small kana such as ゃ or ぁ standing alone, and the long-vowel mark, have
        ' no entry and are left as they are.
        RichTextBox1.Text = RichTextBox1.Text.Replace("ん", "nn")
        RichTextBox1.Text = RichTextBox1.Text.Replace("が", "ga")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ぎ", "gi")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ぐ", "gu")
        RichTextBox1.Text = RichTextBox1.Text.Replace("げ", "ge")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ご", "go")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ざ", "za")
        RichTextBox1.Text = RichTextBox1.Text.Replace("じ", "zi")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ず", "zu")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ぜ", "ze")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ぞ", "zo")
        RichTextBox1.Text = RichTextBox1.Text.Replace("だ", "da")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ぢ", "di")
        RichTextBox1.Text = RichTextBox1.Text.Replace("づ", "du")
        RichTextBox1.Text = RichTextBox1.Text.Replace("で", "de")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ど", "do")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ば", "ba")
        RichTextBox1.Text = RichTextBox1.Text.Replace("び", "bi")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ぶ", "bu")
        RichTextBox1.Text = RichTextBox1.Text.Replace("べ", "be")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ぼ", "bo")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ぱ", "pa")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ぴ", "pi")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ぷ", "pu")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ぺ", "pe")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ぽ", "po")
        ' っ is turned into "xtu" on its own rather than doubling the next consonant, so きって
        ' becomes "kixtute".
        RichTextBox1.Text = RichTextBox1.Text.Replace("っ", "xtu")

        ' Katakana repeat the same table under the same ordering rule, so mixed text such as カな
        ' comes out as "kana".
        RichTextBox1.Text = RichTextBox1.Text.Replace("ギャ", "gya")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ギュ", "gyu")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ギョ", "gyo")
        RichTextBox1.Text = RichTextBox1.Text.Replace("キャ", "kya")
        RichTextBox1.Text = RichTextBox1.Text.Replace("キュ", "kyu")
        RichTextBox1.Text = RichTextBox1.Text.Replace("キョ", "kyo")
        RichTextBox1.Text = RichTextBox1.Text.Replace("シャ", "sya")
        RichTextBox1.Text = RichTextBox1.Text.Replace("シュ", "syu")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ショ", "syo")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ジャ", "zya")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ジュ", "zyu")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ジョ", "zyo")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ビャ", "bya")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ビュ", "byu")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ビョ", "byo")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ヒャ", "hya")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ヒュ", "hyu")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ヒョ", "hyo")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ピャ", "pya")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ピュ", "pyu")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ピョ", "pyo")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ア", "a")
        RichTextBox1.Text = RichTextBox1.Text.Replace("イ", "i")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ウ", "u")
        RichTextBox1.Text = RichTextBox1.Text.Replace("エ", "e")
        RichTextBox1.Text = RichTextBox1.Text.Replace("オ", "o")
        RichTextBox1.Text = RichTextBox1.Text.Replace("カ", "ka")
        RichTextBox1.Text = RichTextBox1.Text.Replace("キ", "ki")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ク", "ku")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ケ", "ke")
        RichTextBox1.Text = RichTextBox1.Text.Replace("コ", "ko")
        RichTextBox1.Text = RichTextBox1.Text.Replace("サ", "sa")
        RichTextBox1.Text = RichTextBox1.Text.Replace("シ", "si")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ス", "su")
        RichTextBox1.Text = RichTextBox1.Text.Replace("セ", "se")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ソ", "so")
        RichTextBox1.Text = RichTextBox1.Text.Replace("タ", "ta")
        RichTextBox1.Text = RichTextBox1.Text.Replace("チ", "ti")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ツ", "tu")
        RichTextBox1.Text = RichTextBox1.Text.Replace("テ", "te")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ト", "to")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ナ", "na")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ニ", "ni")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ヌ", "nu")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ネ", "ne")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ノ", "no")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ハ", "ha")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ヒ", "hi")
        RichTextBox1.Text = RichTextBox1.Text.Replace("フ", "hu")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ヘ", "he")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ホ", "ho")
        RichTextBox1.Text = RichTextBox1.Text.Replace("マ", "ma")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ミ", "mi")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ム", "mu")
        RichTextBox1.Text = RichTextBox1.Text.Replace("メ", "me")
        RichTextBox1.Text = RichTextBox1.Text.Replace("モ", "mo")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ヤ", "ya")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ユ", "yu")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ヨ", "yo")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ラ", "ra")
        RichTextBox1.Text = RichTextBox1.Text.Replace("リ", "ri")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ル", "ru")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ロ", "ro")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ワ", "wa")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ヲ", "wo")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ン", "nn")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ガ", "ga")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ギ", "gi")
        RichTextBox1.Text = RichTextBox1.Text.Replace("グ", "gu")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ゲ", "ge")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ゴ", "go")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ザ", "za")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ジ", "zi")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ズ", "zu")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ゼ", "ze")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ゾ", "zo")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ダ", "da")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ヂ", "di")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ヅ", "du")
        RichTextBox1.Text = RichTextBox1.Text.Replace("デ", "de")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ド", "do")
        RichTextBox1.Text = RichTextBox1.Text.Replace("バ", "ba")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ビ", "bi")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ブ", "bu")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ベ", "be")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ボ", "bo")
        RichTextBox1.Text = RichTextBox1.Text.Replace("パ", "pa")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ピ", "pi")
        RichTextBox1.Text = RichTextBox1.Text.Replace("プ", "pu")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ペ", "pe")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ポ", "po")
        RichTextBox1.Text = RichTextBox1.Text.Replace("ッ", "xtu")
    End Sub

    ''' <summary>
    ''' Nothing is pasted unless the clipboard holds text. Paste does not raise KeyPress, so pasted
    ''' digits are not seen by the calculator. 戻す is turned off because restoring the snapshot would
    ''' drop the pasted text, and the conversions are turned back on.
    ''' </summary>
    Private Sub 貼り付けToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 貼り付けToolStripMenuItem.Click
        Dim data As IDataObject
        data = Clipboard.GetDataObject()

        If Not (data Is Nothing) Then
            If (data.GetDataPresent(DataFormats.Text)) Then
                Me.RichTextBox1.Paste()
                戻すToolStripMenuItem.Enabled = False
                英語ToolStripMenuItem.Enabled = True
                進数ToolStripMenuItem1.Enabled = True
                進数ToolStripMenuItem2.Enabled = True
                進数ToolStripMenuItem.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses the same 戻す and conversion-menu reset as paste, but only when something was actually
    ''' cut.
    ''' </summary>
    Private Sub 切り取りToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 切り取りToolStripMenuItem.Click
        ' With no selection there is nothing to cut. After a cut, 戻す is turned off because
        ' restoring the snapshot would discard the edit, and the conversions are turned back on.
        If Me.RichTextBox1.SelectionLength > 0 Then
            Me.RichTextBox1.Cut()
            戻すToolStripMenuItem.Enabled = False
            英語ToolStripMenuItem.Enabled = True
            進数ToolStripMenuItem1.Enabled = True
            進数ToolStripMenuItem2.Enabled = True
            進数ToolStripMenuItem.Enabled = True

        End If
    End Sub
    ''' <summary>
    ''' Runs a calculator alongside the text, fed only by typed characters: digits build num1 or
    ''' num2, operators fold them into ans, and "=" arms TextChanged. It never reads the text, so
    ''' Backspace, mouse edits and pasted digits do not change the numbers. Example "12+3=": num1
    ''' becomes 1 then 12, + copies 12 into ans, 3 goes into num2, and "=" inserts 15.
    ''' </summary>
    Private Sub RichTextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles RichTextBox1.KeyPress
        ' With the calculator off, nothing is recorded, so digits typed then never reach num1 or
        ' num2.
        If sflg = False Then
            Return
        End If
        ' A 0 before the point multiplies the current operand by 10. After the point it adds
        ' nothing but still moves dec down at the end of the handler, so "1.05" comes out as 1 +
        ' 0.05.
        If e.KeyChar = "0" And nflg = False Then
            ' Every branch with an operator flag set sends the digit into num2, whatever tflg is.
            ' Only when no operator is set does the digit go into num1.
            If tflg = False And pflg Then
                num2 = num2 * 10 + 0
            ElseIf tflg = False And mflg Then
                num2 = num2 * 10 + 0
            ElseIf tflg = False And kflg Then
                num2 = num2 * 10 + 0
            ElseIf tflg = False And wflg Then
                num2 = num2 * 10 + 0
            ElseIf tflg = True And pflg Then
                num2 = num2 * 10 + 0
            ElseIf tflg = True And mflg Then
                num2 = num2 * 10 + 0
            ElseIf tflg = True And kflg Then
                num2 = num2 * 10 + 0
            ElseIf tflg = True And wflg Then
                num2 = num2 * 10 + 0
            Else
                num1 = num1 * 10 + 0
            End If
        End If


        ' Each digit 1 to 9 has the same layout: a whole digit shifts the operand left (num * 10 +
        ' d), and a digit after "." adds d * dec instead.
        If e.KeyChar = "1" Then
            If tflg = False And pflg And nflg = False Then
                num2 = num2 * 10 + 1
            ElseIf tflg = False And mflg And nflg = False Then
                num2 = num2 * 10 + 1
            ElseIf tflg = False And kflg And nflg = False Then
                num2 = num2 * 10 + 1
            ElseIf tflg = False And wflg And nflg = False Then
                num2 = num2 * 10 + 1
            ElseIf tflg = True And pflg And nflg = False Then
                num2 = num2 * 10 + 1
            ElseIf tflg = True And mflg And nflg = False Then
                num2 = num2 * 10 + 1
            ElseIf tflg = True And kflg And nflg = False Then
                num2 = num2 * 10 + 1
            ElseIf tflg = True And wflg And nflg = False Then
                num2 = num2 * 10 + 1
            ElseIf nflg And pflg = False And mflg = False And kflg = False And wflg = False Then
                num1 = num1 + 1 * dec
            ElseIf nflg And pflg Or mflg Or kflg Or wflg Then
                num2 = num2 + 1 * dec
            Else
                ' No operator and no point, so this is a whole digit of the first operand.
                num1 = num1 * 10 + 1
            End If
        End If

        If e.KeyChar = "2" Then
            If tflg = False And pflg And nflg = False Then
                num2 = num2 * 10 + 2
            ElseIf tflg = False And mflg And nflg = False Then
                num2 = num2 * 10 + 2
            ElseIf tflg = False And kflg And nflg = False Then
                num2 = num2 * 10 + 2
            ElseIf tflg = False And wflg And nflg = False Then
                num2 = num2 * 10 + 2
            ElseIf tflg = True And pflg And nflg = False Then
                num2 = num2 * 10 + 2
            ElseIf tflg = True And mflg And nflg = False Then
                num2 = num2 * 10 + 2
            ElseIf tflg = True And kflg And nflg = False Then
                num2 = num2 * 10 + 2
            ElseIf tflg = True And wflg And nflg = False Then
                num2 = num2 * 10 + 2
            ElseIf nflg And pflg = False And mflg = False And kflg = False And wflg = False Then
                num1 = num1 + 2 * dec
            ElseIf nflg And pflg Or mflg Or kflg Or wflg Then
                num2 = num2 + 2 * dec

            Else
                num1 = num1 * 10 + 2
            End If
        End If

        If e.KeyChar = "3" Then
            If tflg = False And pflg And nflg = False Then
                num2 = num2 * 10 + 3
            ElseIf tflg = False And mflg And nflg = False Then
                num2 = num2 * 10 + 3
            ElseIf tflg = False And kflg And nflg = False Then
                num2 = num2 * 10 + 3
            ElseIf tflg = False And wflg And nflg = False Then
                num2 = num2 * 10 + 3
            ElseIf tflg = True And pflg And nflg = False Then
                num2 = num2 * 10 + 3
            ElseIf tflg = True And mflg And nflg = False Then
                num2 = num2 * 10 + 3
            ElseIf tflg = True And kflg And nflg = False Then
                num2 = num2 * 10 + 3
            ElseIf tflg = True And wflg And nflg = False Then
                num2 = num2 * 10 + 3
            ElseIf nflg And pflg = False And mflg = False And kflg = False And wflg = False Then
                num1 = num1 + 3 * dec
            ElseIf nflg And pflg Or mflg Or kflg Or wflg Then
                num2 = num2 + 3 * dec
            Else
                num1 = num1 * 10 + 3
            End If
        End If

        If e.KeyChar = "4" Then
            If tflg = False And pflg And nflg = False Then
                num2 = num2 * 10 + 4
            ElseIf tflg = False And mflg And nflg = False Then
                num2 = num2 * 10 + 4
            ElseIf tflg = False And kflg And nflg = False Then
                num2 = num2 * 10 + 4
            ElseIf tflg = False And wflg And nflg = False Then
                num2 = num2 * 10 + 4
            ElseIf tflg = True And pflg And nflg = False Then
                num2 = num2 * 10 + 4
            ElseIf tflg = True And mflg And nflg = False Then
                num2 = num2 * 10 + 4
            ElseIf tflg = True And kflg And nflg = False Then
                num2 = num2 * 10 + 4
            ElseIf tflg = True And wflg And nflg = False Then
                num2 = num2 * 10 + 4
            ElseIf nflg And pflg = False And mflg = False And kflg = False And wflg = False Then
                num1 = num1 + 4 * dec
            ElseIf nflg And pflg Or mflg Or kflg Or wflg Then
                num2 = num2 + 4 * dec
            Else
                num1 = num1 * 10 + 4
            End If
        End If

        If e.KeyChar = "5" Then
            If tflg = False And pflg And nflg = False Then
                num2 = num2 * 10 + 5
            ElseIf tflg = False And mflg And nflg = False Then
                num2 = num2 * 10 + 5
            ElseIf tflg = False And kflg And nflg = False Then
                num2 = num2 * 10 + 5
            ElseIf tflg = False And wflg And nflg = False Then
                num2 = num2 * 10 + 5
            ElseIf tflg = True And pflg And nflg = False Then
                num2 = num2 * 10 + 5
            ElseIf tflg = True And mflg And nflg = False Then
                num2 = num2 * 10 + 5
            ElseIf tflg = True And kflg And nflg = False Then
                num2 = num2 * 10 + 5
            ElseIf tflg = True And wflg And nflg = False Then
                num2 = num2 * 10 + 5
            ElseIf nflg And pflg = False And mflg = False And kflg = False And wflg = False Then
                num1 = num1 + 5 * dec
            ElseIf nflg And pflg Or mflg Or kflg Or wflg Then
                num2 = num2 + 5 * dec
            Else
                num1 = num1 * 10 + 5
            End If
        End If

        If e.KeyChar = "6" Then
            If tflg = False And pflg And nflg = False Then
                num2 = num2 * 10 + 6
            ElseIf tflg = False And mflg And nflg = False Then
                num2 = num2 * 10 + 6
            ElseIf tflg = False And kflg And nflg = False Then
                num2 = num2 * 10 + 6
            ElseIf tflg = False And wflg And nflg = False Then
                num2 = num2 * 10 + 6
            ElseIf tflg = True And pflg And nflg = False Then
                num2 = num2 * 10 + 6
            ElseIf tflg = True And mflg And nflg = False Then
                num2 = num2 * 10 + 6
            ElseIf tflg = True And kflg And nflg = False Then
                num2 = num2 * 10 + 6
            ElseIf tflg = True And wflg And nflg = False Then
                num2 = num2 * 10 + 6
            ElseIf nflg And pflg = False And mflg = False And kflg = False And wflg = False Then
                num1 = num1 + 6 * dec
            ElseIf nflg And pflg Or mflg Or kflg Or wflg Then
                num2 = num2 + 6 * dec
            Else
                num1 = num1 * 10 + 6
            End If
        End If

        If e.KeyChar = "7" Then
            If tflg = False And pflg And nflg = False Then
                num2 = num2 * 10 + 7
            ElseIf tflg = False And mflg And nflg = False Then
                num2 = num2 * 10 + 7
            ElseIf tflg = False And kflg And nflg = False Then
                num2 = num2 * 10 + 7
            ElseIf tflg = False And wflg And nflg = False Then
                num2 = num2 * 10 + 7
            ElseIf tflg = True And pflg And nflg = False Then
                num2 = num2 * 10 + 7
            ElseIf tflg = True And mflg And nflg = False Then
                num2 = num2 * 10 + 7
            ElseIf tflg = True And kflg And nflg = False Then
                num2 = num2 * 10 + 7
            ElseIf tflg = True And wflg And nflg = False Then
                num2 = num2 * 10 + 7
            ElseIf nflg And pflg = False And mflg = False And kflg = False And wflg = False Then
                num1 = num1 + 7 * dec
            ElseIf nflg And pflg Or mflg Or kflg Or wflg Then
                num2 = num2 + 7 * dec
            Else
                num1 = num1 * 10 + 7
            End If
        End If

        If e.KeyChar = "8" Then
            If tflg = False And pflg And nflg = False Then
                num2 = num2 * 10 + 8
            ElseIf tflg = False And mflg And nflg = False Then
                num2 = num2 * 10 + 8
            ElseIf tflg = False And kflg And nflg = False Then
                num2 = num2 * 10 + 8
            ElseIf tflg = False And wflg And nflg = False Then
                num2 = num2 * 10 + 8
            ElseIf tflg = True And pflg And nflg = False Then
                num2 = num2 * 10 + 8
            ElseIf tflg = True And mflg And nflg = False Then
                num2 = num2 * 10 + 8
            ElseIf tflg = True And kflg And nflg = False Then
                num2 = num2 * 10 + 8
            ElseIf tflg = True And wflg And nflg = False Then
                num2 = num2 * 10 + 8
            ElseIf nflg And pflg = False And mflg = False And kflg = False And wflg = False Then
                num1 = num1 + 8 * dec
            ElseIf nflg And pflg Or mflg Or kflg Or wflg Then
                num2 = num2 + 8 * dec
            Else
                num1 = num1 * 10 + 8
            End If
        End If

        If e.KeyChar = "9" Then
            If tflg = False And pflg And nflg = False Then
                num2 = num2 * 10 + 9
            ElseIf tflg = False And mflg And nflg = False Then
                num2 = num2 * 10 + 9
            ElseIf tflg = False And kflg And nflg = False Then
                num2 = num2 * 10 + 9
            ElseIf tflg = False And wflg And nflg = False Then
                num2 = num2 * 10 + 9
            ElseIf tflg = True And pflg And nflg = False Then
                num2 = num2 * 10 + 9
            ElseIf tflg = True And mflg And nflg = False Then
                num2 = num2 * 10 + 9
            ElseIf tflg = True And kflg And nflg = False Then
                num2 = num2 * 10 + 9
            ElseIf tflg = True And wflg And nflg = False Then
                num2 = num2 * 10 + 9
            ElseIf nflg And pflg = False And mflg = False And kflg = False And wflg = False Then
                num1 = num1 + 9 * dec
            ElseIf nflg And pflg Or mflg Or kflg Or wflg Then
                num2 = num2 + 9 * dec
            Else
                num1 = num1 * 10 + 9
            End If
        End If


        ' This step runs after the digit blocks on purpose. A digit after "." uses the current dec
        ' and only then shrinks it, giving 0.1, 0.01, 0.001 for successive places. A second "."
        ' sets dec back to 0.1 without clearing what was already added, so "1.2.3" gives 1.5.
        If e.KeyChar = "." Then
            nflg = True
            dec = 0.1
        ElseIf nflg And e.KeyChar Like "[0-9]" Then
            dec = dec / 10
        End If

        ' The first operator copies num1 into ans. With + already pending, + adds num2; with
        ' another operator pending, it applies that one first and then makes + pending. In
        ' "2*3+4=", * sets ans to 2, this + makes it 2*3 = 6, and "=" adds 4 for 10.
        If e.KeyChar = "+" Then
            If pflg = False And mflg = False And kflg = False And wflg = False Then
                pflg = True
                nflg = False
                ans = num1
            ElseIf pflg And tflg = False Then
                tflg = True
                nflg = False
                ans = ans + num2
                num2 = 0

            ElseIf mflg Then
                ans = ans - num2
                num2 = 0
                mflg = False
                pflg = True
                tflg = True
                nflg = False
            ElseIf kflg Then
                ans = ans * num2
                num2 = 0
                kflg = False
                pflg = True
                tflg = True
                nflg = False
            ElseIf wflg Then
                ' This is Single division, so a num2 of 0 gives Infinity, or NaN for 0/0, rather
                ' than an exception.
                ans = ans / num2
                num2 = 0
                wflg = False
                pflg = True
                tflg = True
                nflg = False
            ElseIf pflg And tflg Then
                ans = ans + num2
                num2 = 0
                nflg = False
            End If
        End If


        ' "-" mirrors "+", except that its first-operator branch also clears num2. A pending + is
        ' added before - becomes pending, so "5+3-2=" gives 8 and then 6.
        If e.KeyChar = "-" Then
            If mflg = False And pflg = False And kflg = False And wflg = False Then
                mflg = True
                nflg = False
                ans = num1
                num2 = 0
            ElseIf pflg Then
                ans = ans + num2
                num2 = 0
                pflg = False
                mflg = True
                tflg = True
                nflg = False
            ElseIf mflg And tflg = False Then
                tflg = True
                nflg = False
                ans = ans - num2
                num2 = 0

            ElseIf kflg Then
                ans = ans * num2
                num2 = 0
                kflg = False
                mflg = True
                tflg = True
                nflg = False
            ElseIf wflg Then
                ans = ans / num2
                num2 = 0
                wflg = False
                mflg = True
                tflg = True
                nflg = False
            ElseIf mflg And tflg Then
                ans = ans - num2
                num2 = 0
                nflg = False
            End If
        End If

        ' "*" follows the same pattern. Because a pending operator is applied as soon as the next
        ' one arrives, "2+3*4=" gives (2+3)*4 = 20, not 14.
        If e.KeyChar = "*" Then
            If kflg = False And pflg = False And mflg = False And wflg = False Then
                kflg = True
                nflg = False
                ans = num1
            ElseIf pflg Then
                ans = ans + num2
                num2 = 0
                pflg = False
                kflg = True
                tflg = True
                nflg = False
            ElseIf mflg Then
                ans = ans - num2
                num2 = 0
                mflg = False
                kflg = True
                tflg = True
                nflg = False
            ElseIf kflg And tflg = False Then
                tflg = True
                nflg = False
                ans = ans * num2
                num2 = 0

            ElseIf wflg Then
                ans = ans / num2
                num2 = 0
                wflg = False
                kflg = True
                tflg = True
                nflg = False
            ElseIf kflg And tflg Then
                ans = ans * num2
                num2 = 0
                nflg = False
            End If
        End If

        ' A pending * is multiplied in before the division becomes pending, so "6*2/4=" gives 12
        ' and then 3.
        If e.KeyChar = "/" Then
            If wflg = False And pflg = False And mflg = False And kflg = False Then
                wflg = True
                nflg = False
                ans = num1
                num2 = 0
            ElseIf pflg Then
                ans = ans + num2
                num2 = 0
                pflg = False
                wflg = True
                tflg = True
                nflg = False
            ElseIf mflg Then
                ans = ans - num2
                num2 = 0
                mflg = False
                wflg = True
                tflg = True
                nflg = False
            ElseIf kflg Then
                ans = ans * num2
                num2 = 0
                kflg = False
                wflg = True
                tflg = True
                nflg = False
            ElseIf wflg And tflg = False Then
                ' Repeated /: "24/2/3=" gives 12 and then 4. Each divisor of 0 gives Infinity or
                ' NaN, as above.
                tflg = True
                nflg = False
                ans = ans / num2
                num2 = 0

            ElseIf wflg And tflg Then
                ans = ans / num2
                num2 = 0
                nflg = False
            End If
        End If
        ' This only arms the flag. TextChanged writes the result once the "=" has been inserted
        ' into the box.
        If e.KeyChar = "=" Then
            equalFlg = True
        End If
    End Sub

    ''' <summary>
    ''' Runs on every text change but acts only right after "=" was typed. It applies the pending
    ''' operator to ans and num2, inserts the result at the caret just after the "=", and then
    ''' zeroes all calculator state so the next number starts fresh.
    ''' </summary>
    Private Sub RichTextBox1_TextChanged(sender As Object, e As EventArgs) Handles RichTextBox1.TextChanged
        If equalFlg = False Then
            Return
        End If
        ' The flag is cleared before SelectedText is set because inserting the result raises
        ' TextChanged again. If it were still True, the handler would run a second time on the
        ' same values and insert a second result.
        equalFlg = False
        If pflg Then
            tflg = False
            ans = ans + num2
            ' Assigning a Single to SelectedText converts it to its string form, so 15 is inserted
            ' as "15".
            RichTextBox1.SelectedText = ans
            num1 = 0
            num2 = 0
            ans = 0
            tflg = False
            pflg = False
            mflg = False
            kflg = False
            wflg = False
            nflg = False
        ElseIf mflg Then
            ans = ans - num2
            RichTextBox1.SelectedText = ans
            num1 = 0
            num2 = 0
            ans = 0
            tflg = False
            pflg = False
            mflg = False
            kflg = False
            wflg = False
            nflg = False
        ElseIf kflg Then
            ans = ans * num2
            RichTextBox1.SelectedText = ans
            num1 = 0
            num2 = 0
            ans = 0
            pflg = False
            mflg = False
            kflg = False
            wflg = False
            tflg = False
            nflg = False
        ElseIf wflg Then
            ' A num2 of 0 here gives Infinity or NaN, which is written into the text as it is.
            ans = ans / num2
            RichTextBox1.SelectedText = ans
            num1 = 0
            num2 = 0
            ans = 0
            pflg = False
            mflg = False
            kflg = False
            wflg = False
            tflg = False
            nflg = False
        Else
            ' No operator was typed, so the result is just num1, and "42=" leaves "42=42" in the
            ' box.
            RichTextBox1.SelectedText = num1
            num1 = 0
            num2 = 0
            ans = 0
            pflg = False
            mflg = False
            kflg = False
            wflg = False
            tflg = False
            nflg = False
        End If
    End Sub

    ''' <summary>
    ''' Toggles the calculator. Turning it on clears all operands, flags and the point, so keys
    ''' typed while it was off cannot leak into the next sum. Turning it off only stops KeyPress;
    ''' the state is cleared the next time it is switched on.
    ''' </summary>
    Private Sub 計算AToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 計算AToolStripMenuItem.Click
        If sflg = False Then
            sflg = True
            pflg = False
            mflg = False
            kflg = False
            wflg = False
            tflg = False
            nflg = False
            num1 = 0
            num2 = 0
            ans = 0
            ToolStripStatusLabel1.Text = "計算機能オン"

        Else
            sflg = False
            ToolStripStatusLabel1.Text = "計算機能オフ"

        End If
    End Sub

    ''' <summary>
    ''' The font changes only on OK, and it is set on the whole box.
    ''' </summary>
    Private Sub フォントFToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles フォントFToolStripMenuItem.Click
        If (Me.FontDialog1.ShowDialog() = DialogResult.OK) Then
            Me.RichTextBox1.Font = Me.FontDialog1.Font
        End If
    End Sub

    ''' <summary>
    ''' Works the same way for the text colour, through ForeColor.
    ''' </summary>
    Private Sub カラーCToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles カラーCToolStripMenuItem.Click
        If Me.ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.RichTextBox1.ForeColor = ColorDialog1.Color
        End If
    End Sub

    ''' <summary>
    ''' Copies only when there is a selection, so an empty selection leaves the clipboard as it was.
    ''' </summary>
    Private Sub コピーToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles コピーToolStripMenuItem.Click
        If Me.RichTextBox1.SelectionLength > 0 Then
            Me.RichTextBox1.Copy()
        End If

    End Sub
End Class
