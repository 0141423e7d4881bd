''' <summary>Form1's jobs: start, typing, keyboard sets, search, close.</summary>
Public Class Form1Tests

    ''' <summary>
    ''' Shift_JIS, one phrase per line, fields joined by # in strBunrei's row order: text, category,
    ''' reading, English.
    ''' </summary>
    Private Const DataFile As String = "C:\q_talk_E\data\bunrei.txt"

    <Fact>
    Public Sub Start_ListsPhrasesOfTheCategoryAndPlacesThePanels()
        Run(Sub()
                Dim f = MainForm()
                Assert.Equal(New Point(5, 117), f.Panel4.Location)
                Assert.Equal(New Point(385, 117), f.Panel2.Location)
                Assert.Equal(600, f.Height)
                'キー配置の各行の先頭（キー番号）に改行が残らない
                Dim keys = CType(GetType(Form1).GetField("mojiDB", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(f), String(,))
                ' Reflection is needed because mojiDB is non-public; comparing the exact strings
                ' catches any line-end character left on a key number.
                Assert.Equal({"0", "1", "2"}, {keys(0, 0), keys(0, 1), keys(0, 2)})
                ClearText()
                Choose(f.RadioButton6)
                '区分 0（共通）の文章だけ
                Assert.Equal(Phrases("0").Count, f.ListView1.Items.Count)
                Assert.Contains("漢字の練習をしています", Listed())
                ' This is a category-5 greeting in the data, so it must be absent from category 0.
                Assert.DoesNotContain("おはようございます", Listed())
            End Sub)
    End Sub

    <Fact>
    Public Sub Start_WithoutTheDataFolder_MovesItInFromAnotherVolume()
        'C:\q_talk_E がなければ、作業フォルダ（/dev/shm、別のボリューム）の親にある q_talk_E を移す
        Dim here = IO.Directory.GetCurrentDirectory()
        Dim there = "/dev/shm"
        Dim files = {"C:\q_talk_E\data\bunrei.txt", "C:\q_talk_E\data\hpdata.txt", "C:\q_talk_E\phont\aq_f1c.phont"}
        IO.Directory.CreateDirectory(there & "\q_talk_E")
        IO.Directory.CreateDirectory(IO.Path.Combine(there, "C:\q_talk_E\data"))
        For Each name In files
            IO.File.Copy(name, IO.Path.Combine(there, name))
        Next
        ' Messages.Single later requires the move prompt to be the only message box shown while
        ' the form restarts.
        Messages.Clear()
        ' Yes accepts the move; Finally puts OK back so later tests answer their boxes as before.
        Answer = DialogResult.Yes
        Try
            Run(Sub()
                    ' The running window is closed first, so MainForm shows a new one that starts
                    ' up from the changed working folder.
                    CloseMainForm()
                    IO.Directory.SetCurrentDirectory(there)
                    Assert.NotEqual(0, MainForm().ListView1.Items.Count)
                    ' Closed again so the next test's MainForm starts afresh.
                    CloseMainForm()
                End Sub)
            Assert.StartsWith("音声ファイルをCドライブへ移動します", Messages.Single())
            Assert.True(IO.Directory.Exists(IO.Path.Combine(there, "C:\q_talk_E")))
            Assert.False(IO.Directory.Exists(there & "\q_talk_E"))
        Finally
            Answer = DialogResult.OK
            ' Restored whether or not the asserts passed, so the following tests run in the usual
            ' folder.
            IO.Directory.SetCurrentDirectory(here)
            For Each d In {there & "\q_talk_E", IO.Path.Combine(there, "C:\q_talk_E"), IO.Path.Combine(there, "C:\q_talk_E\data")}
                ' Existence is checked first because the program may already have moved a folder
                ' away.
                If IO.Directory.Exists(d) Then IO.Directory.Delete(d, True)
            Next
            For Each name In files
                IO.File.Delete(IO.Path.Combine(there, name))
            Next
        End Try
    End Sub

    <Fact>
    Public Sub Flick_CentreThenSlideToUpperLeft_TypesAiAndSearchesIt()
        Messages.Clear()
        Run(Sub()
                Dim f = MainForm()
                f.RadioButton3.Checked = True
                ClearText()
                Tap(55, 55, 55, 55)     'あ の中央
                Tap(55, 55, 30, 30)     'あ から い へ
                Assert.Equal("あい", f.RichTextBox1.Text)
                ' お会いできてうれしいです has no あい in its text, so the search also matches readings; sorting
                ' makes the list order irrelevant.
                Assert.Equal({"あいさつをします", "お会いできてうれしいです"}, Listed().OrderBy(Function(s) s))
            End Sub)
        ' Neither typing nor searching may show a message box.
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub OneClick_PointingShowsTheCluster_ClickEnters()
        Run(Sub()
                Dim f = MainForm()
                f.RadioButton4.Checked = True
                ClearText()
                Raise(f.PictureBox1, "MouseMove", 175, 175)
                Raise(f.PictureBox1, "MouseMove", 55, 115)  'か
                ' In this mode no press is needed: pointing at か shows its cluster, and each
                ' MouseUp enters the character under the pointer, so か and then its upper-left き
                ' give かき.
                Raise(f.PictureBox1, "MouseUp", 55, 115)
                Raise(f.PictureBox1, "MouseMove", 30, 80)   'き（左上）
                Raise(f.PictureBox1, "MouseUp", 30, 80)
                Assert.Equal("かき", f.RichTextBox1.Text)
                ' Back to RadioButton3, the flick mode, so later tests start from that keyboard.
                f.RadioButton3.Checked = True
            End Sub)
    End Sub

    <Fact>
    Public Sub TwoTouch_FirstClickPicksTheCluster_SecondTheCharacter()
        Run(Sub()
                Dim f = MainForm()
                f.RadioButton5.Checked = True
                ClearText()
                Tap(115, 55, 115, 55)   'は
                ' The first tap only picks the は cluster, so nothing is typed yet.
                Assert.Equal("", f.RichTextBox1.Text)
                Tap(140, 30, 140, 30)   'ふ（右上）
                Tap(20, 20, 20, 20)     'どのキーにも当たらない
                Tap(20, 20, 20, 20)
                ' Only ふ was entered: the two taps that hit no key add nothing.
                Assert.Equal("ふ", f.RichTextBox1.Text)
                f.RadioButton3.Checked = True
            End Sub)
    End Sub

    <Fact>
    Public Sub KeyboardSets_EnglishAndTheAlternates()
        Run(Sub()
                Dim f = MainForm()
                f.RadioButton3.Checked = True
                ClearText()
                f.CheckBox7.Checked = True
                Tap(55, 55, 55, 55)
                f.CheckBox1.Checked = True
                Tap(55, 55, 55, 55)
                Tap(55, 295, 55, 295)   '日本語だけの五段目は英語にない
                f.CheckBox7.Checked = False
                Tap(55, 55, 55, 55)
                f.CheckBox1.Checked = False
                ' Traced: CheckBox7 alone turns あ into ア, adding CheckBox1 gives A, the fifth-row
                ' tap gives nothing in English, and English without CheckBox7 gives a; so
                ' CheckBox7 picks each set's alternate.
                Assert.Equal("アAa", f.RichTextBox1.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub Search_FullTextOrPrefix_AndANewTermAfterAClick()
        Run(Sub()
                Dim f = MainForm()
                f.RadioButton3.Checked = True
                ClearText()
                Tap(55, 115, 55, 115)   'か
                ' Only this phrase matches か, and it does so through its reading.
                Assert.Equal({"漢字の練習をしています"}, Listed())   '読み かんじの… にも
                ' With blnKensaku False the term must start the phrase or its reading: nothing
                ' starts with す, while 痛いです, read いたいです, starts with い; True then finds す anywhere
                ' in a phrase.
                f.blnKensaku = False
                f.s_Kensaku("す")
                Assert.Empty(Listed())
                f.s_Kensaku("い")
                Assert.Equal({"痛いです"}, Listed())
                f.blnKensaku = True
                f.s_Kensaku("す")
                Assert.Contains("トイレに行きたいです", Listed())
                '打った後にカーソルをクリックすると新しい検索語
                f.RichTextBox1.Select(1, 0)
                ' The caret sits after か; after the click the next あ is typed there and left
                ' selected as a term of its own, not joined to か.
                Raise(f.RichTextBox1, "Click")
                Tap(55, 55, 55, 55)     'あ
                Assert.Equal("かあ", f.RichTextBox1.Text)
                Assert.Equal("あ", f.RichTextBox1.SelectedText)
                f.Button10.PerformClick()   '無変換も新しい検索語
                Tap(55, 55, 55, 55)
                Assert.Equal("あ", f.RichTextBox1.SelectedText)
                ' The term is now the lone あ rather than かあ, so the list shows what あ matches.
                Assert.Equal({"あいさつをします", "お会いできてうれしいです"}, Listed().OrderBy(Function(s) s))
            End Sub)
    End Sub

    <Fact>
    Public Sub Close_WritesThePhrasesSortedAndTheyReadBackTheSame()
        ' Taken from inside the forms' thread so the file can be compared with the array once the
        ' window is gone.
        Dim saved As String(,) = Nothing
        Run(Sub()
                Dim f = MainForm()
                ' The check depends on this flag being set for closing to write the file.
                f.blnTouroku = True
                '改行は / & % として書かれ、読み戻すと元に戻る
                Dim k = Enumerable.Range(0, f.strBunrei.GetLength(1)).First(Function(i) f.strBunrei(3, i) = "Good morning")
                ' All three line-end kinds are used, so each of the three markers gets checked.
                f.strBunrei(0, k) = "おはよう" & vbCrLf & "ござい" & vbLf & "ます" & vbCr & "。"
                CloseMainForm()
                saved = f.strBunrei
            End Sub)
        Dim lines = IO.File.ReadAllLines(DataFile, Text.Encoding.GetEncoding("shift_jis"))
        ' One line per phrase column.
        Assert.Equal(saved.GetLength(1), lines.Length)
        ' Lines must come in descending current-culture order of the text field; since
        ' OrderByDescending is stable, lines whose text is equal must keep their written order
        ' too.
        Assert.Equal(lines.OrderByDescending(Function(s) s.Split("#"c)(0), StringComparer.CurrentCulture), lines)
        ' The markers replace CRLF, LF and CR in that order, and the fields follow in row order:
        ' text, category 5, reading, English.
        Assert.Contains("おはよう/ござい&ます%。#5#おはようございます#Good morning", lines)
        '/ は Environment.NewLine として読み戻される
        Run(Sub() Assert.Equal(saved.Cast(Of String).Select(Function(s) s.Replace(vbCrLf, Environment.NewLine)), MainForm().strBunrei.Cast(Of String)))
    End Sub
End Class
