''' <summary>Kanji conversion through the IME, which the test plays.</summary>
Public Class KanjiTests

    <Fact>
    Public Sub Convert_ThenButton10_SearchesTheConvertedWord()
        Run(Sub()
                Dim f = MainForm()
                ClearText()
                f.RadioButton3.Checked = True
                Tap(55, 115, 55, 115)   'か
                Tap(115, 295, 140, 270) 'ん（わ の右上）
                Tap(175, 115, 150, 90)  'じ（ざ の左上）
                Assert.Equal("かんじ", f.RichTextBox1.Text)
                f.Button2.PerformClick()
                ' Button2 starts a conversion, and Button10 shows 文章検索 until the converted word is
                ' searched.
                Assert.Equal("文章検索", f.Button10.Text)
                ' Assigning SelectedText replaces the selection, so かんじ must be selected here for
                ' the text to become 漢字.
                f.RichTextBox1.SelectedText = "漢字"    'IME が かんじ を 漢字 にする
                f.Button10.PerformClick()
                Assert.Equal({"漢字の練習をしています"}, Listed())
                ' After the search Button10 shows 無変換 again.
                Assert.Equal("無変換", f.Button10.Text)
                Tap(55, 55, 55, 55)     'あ
                Assert.Equal("漢字あ", f.RichTextBox1.Text)
                ' The next kana starts a new term after the converted word.
                Assert.Equal("あ", f.RichTextBox1.SelectedText)
            End Sub)
    End Sub

    <Fact>
    Public Sub ConfirmOrKeyboardPress_EndsTheConversion_AndTheCursorStartsANewTerm()
        Run(Sub()
                Dim f = MainForm()
                ClearText()
                f.RadioButton3.Checked = True
                Tap(55, 115, 55, 115)   'か
                f.Button2.PerformClick()
                ' Button20 confirms the conversion without searching and brings back 無変換.
                f.Button20.PerformClick()
                Assert.Equal("無変換", f.Button10.Text)
                Tap(55, 55, 55, 55)     'あ
                Assert.Equal("あ", f.RichTextBox1.SelectedText)
                ' The new term starts after か, at position 1.
                Assert.Equal(1, f.RichTextBox1.SelectionStart)
                '右クリックで変換（migi_Kanji）、キーボードを押すと確定して新しい検索語
                Raise(f.PictureBox1, "MouseDown", 55, 55, MouseButtons.Right)
                Assert.Equal("文章検索", f.Button10.Text)
                Tap(55, 55, 55, 55)     'あ
                Assert.Equal("かああ", f.RichTextBox1.Text)
                Assert.Equal("あ", f.RichTextBox1.SelectedText)
            End Sub)
    End Sub
End Class
