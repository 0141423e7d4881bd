Imports System.IO

''' <summary>Phrase registration (Form4) as ToolStripButton7 opens it.</summary>
Public Class Form4Tests

    ''' <summary>
    ''' Opens Form4 the way the toolbar does, with RichTextBox1's text as its input, and returns
    ''' My.Forms' instance, which is the one the button shows.
    ''' </summary>
    Private Shared Function OpenForm4(text As String) As Form4
        Dim f = MainForm()
        f.RichTextBox1.Text = text
        f.ToolStripButton7.PerformClick()
        Return Global.talking.My.MyProject.Forms.Form4
    End Function

    <Fact>
    Public Sub Open_PutsTheTextInItsLanguagesBox_AndARegisteredOneWithItsFields()
        Run(Sub()
                Dim f = MainForm()
                Choose(f.RadioButton6)
                Dim f4 = OpenForm4("Hello there")
                ' Latin text goes to the English box and leaves the Japanese one empty; Japanese
                ' text does the reverse.
                Assert.Equal({"", "Hello there"}, {f4.TextBox1.Text, f4.TextBox3.Text})
                f4.Close()
                Assert.Equal(f.strBunrei.GetLength(1), f.ListView1.Items.Count)  '閉じると Form1 が文例を並べ直す
                f4 = OpenForm4("こんにちは世界")
                Assert.Equal({"こんにちは世界", ""}, {f4.TextBox1.Text, f4.TextBox3.Text})
                f4.Close()
                f.s_Hanasu("痛いです")          '文が空なら最後に話した文章とその読み
                f4 = OpenForm4("")
                Assert.Equal({"痛いです", "いたいです"}, {f4.TextBox1.Text, f4.TextBox2.Text})
                f4.Close()
                Choose(f.RadioButton7)          '全部
                f4 = OpenForm4("音楽が好きです")
                ' A text already in strBunrei brings its stored reading and English along and
                ' checks its category button.
                Assert.Equal({"おんがくがすきです", "I like music"}, {f4.TextBox2.Text, f4.TextBox3.Text})
                Assert.True(f4.RadioButton4.Checked)    '好み
                f.ToolStripButton7.PerformClick()       '開いている間は開き直さない
                Assert.Same(f4, Global.talking.My.MyProject.Forms.Form4)
                f4.Close()
                Choose(f.RadioButton6)
            End Sub)
    End Sub

    <Fact>
    Public Sub Register_NewChangeCopyAndEmpty_ThenCloseWritesIt()
        Messages.Clear()
        Run(Sub()
                Dim f = MainForm()
                ' The column count before registering; new phrases land in columns count, count +
                ' 1 and so on.
                Dim count = f.strBunrei.GetLength(1)
                ' Emptied because opening with no text fills in the last spoken sentence, which
                ' the status label holds.
                f.ToolStripStatusLabel1.Text = ""
                Dim f4 = OpenForm4("")
                f4.TextBox1.Text = "よろしくお願いします"
                f4.TextBox2.Text = "よろしくおねがいします"
                f4.TextBox3.Text = "Nice to meet you too"
                f4.RadioButton2.Checked = True  '挨拶
                f4.Button5.PerformClick()
                Assert.Equal(count + 1, f.strBunrei.GetLength(1))
                ' Category 5 comes from RadioButton2; the new column is read row by row.
                Assert.Equal({"よろしくお願いします", "5", "よろしくおねがいします", "Nice to meet you too"},
                             Enumerable.Range(0, 4).Select(Function(k) CStr(f.strBunrei(k, count))))
                ' The first registration empties the fields, so this press finds nothing and shows
                ' the second expected message.
                f4.Button5.PerformClick()       '空の欄は登録しない
                Assert.Equal(count + 1, f.strBunrei.GetLength(1))
                f4.Close()
                Choose(f.RadioButton7)
                f4 = OpenForm4("よろしくお願いします")
                f4.TextBox3.Text = "Pleased to meet you"
                ' Yes overwrites the matching phrase in place: the count stays the same and only
                ' its English row changes.
                Answer = DialogResult.Yes       '変更
                f4.Button5.PerformClick()
                Assert.Equal(count + 1, f.strBunrei.GetLength(1))
                Assert.Equal("Pleased to meet you", f.strBunrei(3, count))
                f4.TextBox1.Text = "よろしくお願いします"
                ' No appends the same text as a new column instead.
                Answer = DialogResult.No        '新しい文章として
                f4.Button5.PerformClick()
                ' Reset so later message boxes take OK.
                Answer = DialogResult.OK
                Assert.Equal(count + 2, f.strBunrei.GetLength(1))
                Assert.Equal("よろしくお願いします", f.strBunrei(0, count + 1))
                f4.Close()
                '文なしで開き、英語のない文章を続けて登録しても、前の文章の変更にはならない
                f.ToolStripStatusLabel1.Text = ""
                f4 = OpenForm4("")
                Answer = DialogResult.Yes
                For Each bun In {"雨は嫌いです", "雷は嫌いです"}
                    f4.TextBox1.Text = bun
                    f4.RadioButton5.Checked = True  '嫌い
                    f4.Button5.PerformClick()
                Next
                Answer = DialogResult.OK
                ' Answer stays Yes through both presses, yet each phrase lands in a new column,
                ' count + 2 and count + 3.
                Assert.Equal({"雨は嫌いです", "雷は嫌いです"}, {f.strBunrei(0, count + 2), f.strBunrei(0, count + 3)})
                f4.Close()
                Choose(f.RadioButton6)
                CloseMainForm()
            End Sub)
        ' Take(2) checks the registered message and the nothing-to-register message only.
        Assert.Equal({"<登録しました>", "登録文章がありません"}, Messages.Take(2))
        ' The overwritten English is what the file holds after the close.
        Assert.Contains("よろしくお願いします#5#よろしくおねがいします#Pleased to meet you", File.ReadAllLines("C:\q_talk_E\data\bunrei.txt", Text.Encoding.GetEncoding("shift_jis")))
        Run(Sub() Assert.Equal("5", MainForm().strBunrei(1, Array.IndexOf(MainForm().strBunrei.Cast(Of String).ToArray(), "Pleased to meet you") \ 4)))
    End Sub

    <Fact>
    Public Sub Clipboard_CopyPasteAndPreview()
        Run(Sub()
                Dim f4 = OpenForm4("")
                f4.TextBox1.Text = "コピーする文"
                ' Button7 copies the Japanese box and reports it on Form4's own status line.
                f4.Button7.PerformClick()
                Assert.Equal("コピーする文", Clipboard.GetText())
                Assert.Equal("【Copyしました】 コピーする文", f4.ToolStripStatusLabel1.Text)
                f4.Button9.PerformClick()       '空の英語欄はコピーしない
                Assert.Equal("コピーする文", Clipboard.GetText())
                ' Button10 pastes the clipboard into the English box; Button8 below pastes into
                ' the Japanese one.
                f4.Button10.PerformClick()
                Assert.Equal("コピーする文", f4.TextBox3.Text)
                Clipboard.SetText("Paste me")
                f4.Button8.PerformClick()
                Assert.Equal("Paste me", f4.TextBox1.Text)
                Raise(f4, "MouseEnter")
                ' Entering the form shows the clipboard text after a 【Paste】 prefix.
                Assert.Equal("【Paste】 Paste me", f4.ToolStripStatusLabel1.Text)
                f4.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub Sites_ReadAddPickDelete_WrittenBackOnClose()
        Run(Sub()
                Dim f4 = OpenForm4("")
                Assert.Equal("https://translate.google.co.jp/", f4.TextBox4.Text)
                ' The site list starts with two entries, and the first of them is shown in
                ' TextBox4 on opening.
                Assert.Equal(2, f4.ListBox1.Items.Count)
                f4.TextBox5.Text = "https://www.example.org/translate"
                ' Button12 adds TextBox5's address to the list.
                f4.Button12.PerformClick()
                f4.ListBox1.SelectedIndex = 1
                ' Choosing takes effect on MouseUp, not on SelectedIndex alone, so the event is
                ' raised by hand.
                Raise(f4.ListBox1, "MouseUp")
                Assert.Equal("https://www.deepl.com/translator", f4.TextBox4.Text)
                f4.ListBox1.SelectedIndex = 0
                ' Button13 deletes the chosen first entry and empties TextBox4.
                f4.Button13.PerformClick()
                Assert.Equal("", f4.TextBox4.Text)
                f4.Button14.PerformClick()
            End Sub)
        ' The file starts with TextBox4's now empty text, followed by the remaining site and the
        ' added one.
        Assert.Equal({"", "https://www.deepl.com/translator", "https://www.example.org/translate"},
                     File.ReadAllLines("C:\q_talk_E\data\hpdata.txt", Text.Encoding.GetEncoding("shift_jis")))
    End Sub
End Class
