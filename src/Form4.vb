' Edits one sentence entry (Japanese text, reading, English text and category) in Form1's
' strBunrei table, and keeps a list of lines stored in hpdata.txt. On load the form centres
' itself, sets Form1.form4_Kidou_FL, fills its fields from Form1.RichTextBox1 or Form1's status
' label through s_In_Toroku, then reads the list file. s_In_Toroku leaves the incoming sentence in
' shusei_Word, and s_touroku later uses it to choose between changing a matching entry and
' appending a new one. On closing, the flag is cleared, the list is written back with hoZon and
' Form1.s_Listtenkai is called.
Imports System.IO 'テキストファイルの書き込み用

Public Class Form4
    ''' <summary>
    ''' Incoming sentence with line breaks removed, set at the end of s_In_Toroku even when no entry
    ''' matched; it stays empty if both RichTextBox1 and the status label were empty. It is not
    ''' cleared after registering, so later registrations compare against the same sentence.
    ''' </summary>
    Dim shusei_Word As String = ""
    Private Sub Form4_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Form1.form4_Kidou_FL = False

        ' Saving comes before Form1.s_Listtenkai, so the file is written before Form1 runs that
        ' call.
        hoZon()
        Form1.s_Listtenkai()
    End Sub

    Private Sub Form4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim desktop_h, desktop_w As Integer
        desktop_h = Screen.PrimaryScreen.Bounds.Height
        desktop_w = Screen.PrimaryScreen.Bounds.Width
        ' Horizontally centred; vertically at 95% of the free height, e.g. a 1080-pixel screen and
        ' a 400-pixel form give Top = (1080 - 400) * 0.95 = 646.
        Me.Left = (desktop_w - Me.Width) / 2
        Me.Top = (desktop_h - Me.Height) * 0.95

        Form1.form4_Kidou_FL = True

        '2018.10.26追加　登録文章のチェックを行う為。引数を渡し、登録文章か判定し、修正か新規登録か調べる処理
        s_In_Toroku(Form1.RichTextBox1.Text)
        'hp_data読込み
        hp_data_Load()

    End Sub
    ''' <summary>
    ''' Reads hpdata.txt as Shift_JIS: the first line goes to TextBox4 and every later line becomes
    ''' a ListBox1 item. For example "a", "b", "c" gives TextBox4 = "a" and the items "b" and "c".
    ''' If the folder is missing, the method returns before the list is cleared, so existing items
    ''' stay.
    ''' </summary>
    Sub hp_data_Load()
        Try
            Dim filename As String
            Dim file As System.IO.StreamReader
            Dim oneLine As String

            If System.IO.Directory.Exists("C:\q_talk_E\data") = False Then
                Exit Sub
            End If
            filename = "C:\q_talk_E\data\hpdata.txt"
            Dim iL As Integer = 0

            ' Cleared only once the folder exists, so a reload replaces the items instead of
            ' adding duplicates.
            ListBox1.Items.Clear()


            file = New IO.StreamReader(filename, System.Text.Encoding.GetEncoding("shift_jis"))
            While file.EndOfStream = False
                oneLine = file.ReadLine()
                If iL = 0 Then
                    TextBox4.Text = oneLine
                Else
                    ListBox1.Items.Add(oneLine)
                End If
                iL = iL + 1
            End While

            If Not file Is Nothing Then
                file.Close()
                file.Dispose()
            End If

        Catch ex As Exception
            ' Any read failure, such as a missing file in an existing folder, ends here with a
            ' generic message.
            MessageBox.Show("データエラー")
        End Try
    End Sub
    ''' <summary>
    ''' Overwrites hpdata.txt in the layout hp_data_Load expects: TextBox4's text on the first line,
    ''' then one line per item, each followed by CRLF. The first line is whatever TextBox4 holds
    ''' when the form closes, such as the last item clicked or an empty string after Button13.
    ''' </summary>
    Sub hoZon()
        Try
            Dim file As System.IO.StreamWriter
            Dim c1 As String

            ' False means overwrite rather than append, so items deleted from the list disappear
            ' from the file.
            file = New StreamWriter("C:\q_talk_E\data\hpdata.txt", False, System.Text.Encoding.GetEncoding("shift_jis"))
            c1 = TextBox4.Text & vbCrLf


            For j As Int16 = 0 To ListBox1.Items.Count - 1
                c1 = c1 & ListBox1.Items(j).ToString & vbCrLf

            Next
            file.Write(c1)

            If Not file Is Nothing Then
                file.Close()
                file.Dispose()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Needs Japanese or English text. Row 0 holds the Japanese text, row 2 the reading, row 3 the
    ''' English text and row 1 the category. The radio buttons map to categories 0, 5, 6, 7 and 8,
    ''' the reverse of the Select Case in s_In_Toroku.
    ''' </summary>
    Private Sub s_touroku()
        Try
            Dim result As DialogResult
            If TextBox1.Text = "" And TextBox3.Text = "" Then
                MessageBox.Show("登録文章がありません")
                Exit Sub
            End If

            'メインで使用しているデータに登録する
            With Form1
                For j As Int16 = 0 To UBound(.strBunrei, 2)
                    ' Only the first entry whose Japanese or English text equals shusei_Word is
                    ' offered for change; an empty shusei_Word (no incoming sentence) matches none.
                    ' "Yes" overwrites it, and "No" appends a copy as a new entry.
                    If shusei_Word <> "" AndAlso (shusei_Word = .strBunrei(0, j) OrElse shusei_Word = .strBunrei(3, j)) Then
                        result = MessageBox.Show("登録済み文章があります。登録文章を変更する場合は⇒「はい」" & vbCrLf _
                                                 & "新しい文章として登録する場合は⇒「いいえ」のボタンを押してください", "登録・変更", MessageBoxButtons.YesNo)
                        If result = DialogResult.Yes Then
                            ' CR and LF are removed from each field, so a stored field is always
                            ' one line and can equal a sentence that s_In_Toroku stripped the same
                            ' way.
                            .strBunrei(0, j) = TextBox1.Text.Replace(vbCr, "").Replace(vbLf, "")
                            .strBunrei(2, j) = TextBox2.Text.Replace(vbCr, "").Replace(vbLf, "")
                            .strBunrei(3, j) = TextBox3.Text.Replace(vbCr, "").Replace(vbLf, "")
                            If RadioButton1.Checked = True Then
                                .strBunrei(1, j) = 0
                            End If
                            If RadioButton2.Checked = True Then
                                .strBunrei(1, j) = 5
                            End If
                            If RadioButton3.Checked = True Then
                                .strBunrei(1, j) = 6
                            End If
                            If RadioButton4.Checked = True Then
                                .strBunrei(1, j) = 7
                            End If
                            If RadioButton5.Checked = True Then
                                .strBunrei(1, j) = 8
                            End If
                        Else
                            ' Only the last dimension can change under ReDim Preserve, which is
                            ' why entries are columns: the column count grows by one and the new
                            ' column is at GetUpperBound(1).
                            ReDim Preserve .strBunrei(3, .strBunrei.GetUpperBound(1) + 1)
                            .strBunrei(0, .strBunrei.GetUpperBound(1)) = TextBox1.Text.Replace(vbCr, "").Replace(vbLf, "")
                            .strBunrei(2, .strBunrei.GetUpperBound(1)) = TextBox2.Text.Replace(vbCr, "").Replace(vbLf, "")
                            .strBunrei(3, .strBunrei.GetUpperBound(1)) = TextBox3.Text.Replace(vbCr, "").Replace(vbLf, "")
                            If RadioButton1.Checked = True Then
                                .strBunrei(1, .strBunrei.GetUpperBound(1)) = 0
                            End If
                            If RadioButton2.Checked = True Then
                                .strBunrei(1, .strBunrei.GetUpperBound(1)) = 5
                            End If
                            If RadioButton3.Checked = True Then
                                .strBunrei(1, .strBunrei.GetUpperBound(1)) = 6
                            End If
                            If RadioButton4.Checked = True Then
                                .strBunrei(1, .strBunrei.GetUpperBound(1)) = 7
                            End If
                            If RadioButton5.Checked = True Then
                                .strBunrei(1, .strBunrei.GetUpperBound(1)) = 8
                            End If
                        End If
                        ' Skips the append after the loop, so a match either changes one entry or
                        ' adds one entry, never both.
                        GoTo 1
                    End If
                Next
                ' No match, or an empty shusei_Word: the entry is appended as a new column.
                ReDim Preserve .strBunrei(3, .strBunrei.GetUpperBound(1) + 1)
                .strBunrei(0, .strBunrei.GetUpperBound(1)) = TextBox1.Text.Replace(vbCr, "").Replace(vbLf, "")
                .strBunrei(2, .strBunrei.GetUpperBound(1)) = TextBox2.Text.Replace(vbCr, "").Replace(vbLf, "")
                .strBunrei(3, .strBunrei.GetUpperBound(1)) = TextBox3.Text.Replace(vbCr, "").Replace(vbLf, "")
                If RadioButton1.Checked = True Then
                    .strBunrei(1, .strBunrei.GetUpperBound(1)) = 0
                End If
                If RadioButton2.Checked = True Then
                    .strBunrei(1, .strBunrei.GetUpperBound(1)) = 5
                End If
                If RadioButton3.Checked = True Then
                    .strBunrei(1, .strBunrei.GetUpperBound(1)) = 6
                End If
                If RadioButton4.Checked = True Then
                    .strBunrei(1, .strBunrei.GetUpperBound(1)) = 7
                End If
                If RadioButton5.Checked = True Then
                    .strBunrei(1, .strBunrei.GetUpperBound(1)) = 8
                End If
1:
            End With

            ' Sets Form1.blnTouroku after the table has changed.
            Form1.blnTouroku = True

            TextBox1.Text = ""
            TextBox2.Text = ""
            TextBox3.Text = ""
            ' Fields are cleared and the category goes back to the first radio button, ready for
            ' the next entry.
            RadioButton1.Checked = True
            MessageBox.Show("<登録しました>")

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the fields from the incoming sentence. If the sentence matches a stored entry, the
    ''' stored values are loaded. Otherwise a character count decides whether it goes into the
    ''' English box or into the Japanese box together with a reading.
    ''' </summary>
    Private Sub s_In_Toroku(ByVal toroku_Word As String)
        'フォーム起動時に文章登録データが渡ってきて、登録文章かチェックする
        Dim i As Integer
        Dim c_count, c_count_max As Integer
        Dim moji As String
        Dim yomi As String
        ' Line breaks are removed before any comparison, in the same way s_touroku strips stored
        ' fields.
        toroku_Word = toroku_Word.Replace(vbCr, "").Replace(vbLf, "") '改行 x000d：@ x000a：
        yomi = ""
        If toroku_Word = "" Then '文字が何もない場合
            ' With no sentence and an empty status label, the method returns before shusei_Word is
            ' set, so it stays empty.
            If Form1.ToolStripStatusLabel1.Text = "" Then
                Exit Sub
            Else
                toroku_Word = Form1.ToolStripStatusLabel1.Text
                If koE <> "" Then
                    Dim w2 As String
                    Dim P As Integer
                    w2 = koE
                    ' When koE is not empty, it is cut just before its first "あ" if that is past
                    ' the fifth character (InStr is 1-based; 0 means not found). For example P = 7
                    ' keeps 6 characters. Then /, ', 。 and _ are removed and the rest is converted
                    ' to hiragana.
                    P = InStr(w2, "あ")
                    If P > 5 Then
                        w2 = w2.Substring(0, P - 1)
                    End If
                    yomi = StrConv(w2.Replace("/", "").Replace("'", "").Replace("。", "").Replace("_", ""), vbHiragana)
                End If
            End If
        Else
            ' A reading is built only when the sentence equals the status label text.
            If toroku_Word = Form1.ToolStripStatusLabel1.Text Then
                If koE <> "" Then
                    Dim w2 As String
                    Dim P As Integer
                    w2 = koE
                    P = InStr(w2, "あ")
                    If P > 5 Then
                        w2 = w2.Substring(0, P - 1)
                    End If
                    yomi = StrConv(w2.Replace("/", "").Replace("'", "").Replace("。", "").Replace("_", ""), vbHiragana)
                End If
            End If
        End If

        ' The existing entries are searched only when Form1.kubun_data is 1 (全部). On a match, the stored
        ' fields and category are loaded and the language guess is skipped.
        If Form1.kubun_data = 1 Then
            With Form1
                For i = 0 To UBound(.strBunrei, 2)
                    If toroku_Word = .strBunrei(0, i) OrElse toroku_Word = .strBunrei(3, i) Then
                        '2018.10.26登録済みの文章の場合の処理
                        TextBox1.Text = .strBunrei(0, i)
                        TextBox2.Text = .strBunrei(2, i)
                        TextBox3.Text = .strBunrei(3, i)
                        '2017.7.11追加
                        .kubun_data = Val(.strBunrei(1, i))
                        GoTo 1
                    End If
                Next
            End With
        End If
        ' At most the first 20 characters are checked. If half or more are half-width or
        ' full-width Latin letters, the sentence counts as English. For example "Hello あ" has 7
        ' characters and 5 letters; 5 ≥ 3.5, so it goes to TextBox3.
        c_count_max = toroku_Word.Length
        If c_count_max > 20 Then
            c_count_max = 20
        End If
        moji = ""
        For i = 0 To c_count_max - 1
            moji = toroku_Word.Substring(i, 1)
            If System.Text.RegularExpressions.Regex.IsMatch(moji, "^[a-zA-Z]+$") _
                Or System.Text.RegularExpressions.Regex.IsMatch(moji, "^[ａ-ｚＡ-Ｚ]+$") Then

                c_count = c_count + 1
            End If

        Next
        If c_count >= (c_count_max / 2) Then
            TextBox3.Text = toroku_Word
        Else

            ' Anything else is treated as Japanese and gets the reading built above, which is
            ' empty when none was built.
            TextBox1.Text = toroku_Word
            TextBox2.Text = yomi
        End If
1:

        ' Any other kubun_data value leaves the current radio selection unchanged. 全部 is
        ' stored as 0 by s_touroku.
        Select Case Form1.kubun_data
            Case 0, 1 '全部
                RadioButton1.Checked = True
            Case 5 '挨拶
                RadioButton2.Checked = True
            Case 6 '名前
                RadioButton3.Checked = True
            Case 7 '好み
                RadioButton4.Checked = True
            Case 8 '嫌い
                RadioButton5.Checked = True
        End Select
        shusei_Word = toroku_Word

    End Sub
    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clears the Japanese text and its reading together, since the reading belongs to the text.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox1.Focus()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        TextBox3.Text = ""
        TextBox3.Focus()
    End Sub

    ''' <summary>
    ''' Clipboard.SetText throws on an empty string, hence the early exit. The copied text is shown
    ''' in this form's own status label.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        If TextBox1.Text = "" Then
            Exit Sub
        End If
        Clipboard.SetText(TextBox1.Text)
        '2019.6.26追加
        ToolStripStatusLabel1.Text = "【Copyしました】 " & TextBox1.Text
        Beep()
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click

        If TextBox3.Text = "" Then
            Exit Sub
        End If
        Clipboard.SetText(TextBox3.Text)
        '2019.6.26追加
        ToolStripStatusLabel1.Text = "【Copyしました】 " & TextBox3.Text
        Beep()
    End Sub
    ''' <summary>
    ''' Pastes only when the clipboard holds text, so other formats leave TextBox1 unchanged.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Dim d As IDataObject = Clipboard.GetDataObject()

        If d IsNot Nothing AndAlso d.GetDataPresent(DataFormats.Text) Then

            TextBox1.Text = Clipboard.GetText()
        End If

    End Sub
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Dim d As IDataObject = Clipboard.GetDataObject()

        If d IsNot Nothing AndAlso d.GetDataPresent(DataFormats.Text) Then

            TextBox3.Text = Clipboard.GetText()
        End If

    End Sub

    ''' <summary>
    ''' Each time the mouse enters the form, its status label previews the clipboard text, or is
    ''' cleared when there is no text.
    ''' </summary>
    Private Sub Form4_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseEnter
        '2019.6.26追加
        Dim d As IDataObject = Clipboard.GetDataObject()

        If d IsNot Nothing AndAlso d.GetDataPresent(DataFormats.Text) Then

            ToolStripStatusLabel1.Text = "【Paste】 " & Clipboard.GetText()
        Else
            ToolStripStatusLabel1.Text = ""
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Disabled while Form1.s_Hanasu runs, so the button cannot be pressed again during the
        ' call. The reading is then taken from koE with the same cut-and-convert rule as in
        ' s_In_Toroku.
        Button1.Enabled = False
        Form1.s_Hanasu(TextBox1.Text)
        'SALTでの読みの取り込み
        If koE = "" Then
        Else
            Dim w2, yomi As String
            Dim P As Integer
            w2 = koE
            P = InStr(w2, "あ")
            If P > 5 Then
                w2 = w2.Substring(0, P - 1)
            End If
            yomi = StrConv(w2.Replace("/", "").Replace("'", "").Replace("。", "").Replace("_", ""), vbHiragana)
            TextBox2.Text = yomi
        End If

        Button1.Enabled = True
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Disabled for the duration of s_Hatusei_Eng, then enabled again.
        Button2.Enabled = False

        s_Hatusei_Eng(TextBox3.Text)

        Button2.Enabled = True
    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        ' Empty input is ignored. The new item is saved only when the form closes.
        If TextBox5.Text <> "" Then
            ListBox1.Items.Add(TextBox5.Text)
            TextBox5.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Copies the clicked item into TextBox4, where Button11 uses it and hoZon writes it as the
    ''' file's first line.
    ''' </summary>
    Private Sub ListBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListBox1.MouseUp
        If ListBox1.SelectedItem IsNot Nothing Then
            TextBox4.Text = ListBox1.SelectedItem.ToString()
        End If

    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        If TextBox4.Text <> "" Then
            ' Process.Start passes the text to the shell, which opens it with its default handler.
            System.Diagnostics.Process.Start(TextBox4.Text)
        End If
    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        ' SelectedIndex is -1 when nothing is selected. Removing an item also clears TextBox4.
        If ListBox1.SelectedIndex <> -1 Then
            ListBox1.Items.RemoveAt(ListBox1.SelectedIndex)
            TextBox4.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Registers the current fields through s_touroku.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Call s_touroku()
    End Sub

  
End Class
