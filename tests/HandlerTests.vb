''' <summary>Form1's buttons and choices: category, speak, clear, window.</summary>
Public Class HandlerTests

    <Fact>
    Public Sub Category_ListsOnlyThatCategory_AndAllListsEvery()
        Run(Sub()
                Dim f = MainForm()
                ' Button6 empties the text first, so no search term narrows the category lists.
                f.Button6.PerformClick()
                Choose(f.RadioButton8)          '挨拶
                Assert.Contains("ありがとうございます", Listed())
                Assert.Equal(Phrases("5").OrderBy(Function(s) s), Listed().OrderBy(Function(s) s))
                ' Every category-5 item shows 挨 in its first column.
                Assert.All(f.ListView1.Items.Cast(Of ListViewItem), Sub(i) Assert.Equal("挨", i.Text))
                Choose(f.RadioButton9)          '名前
                Assert.Equal({"私の名前は山田です"}, Listed())
                Choose(f.RadioButton7)          '全部
                ' All lists one item per phrase column.
                Assert.Equal(f.strBunrei.GetLength(1), Listed().Count)
                Choose(f.RadioButton6)
                Assert.Equal(Phrases("0").Count, Listed().Count)
            End Sub)
    End Sub

    <Fact>
    Public Sub Speak_JapaneseThroughAquesTalk_EnglishThroughSapi()
        Dim said = StderrOf(Sub()
                                Dim f = MainForm()
                                f.RichTextBox1.Text = "水をください"
                                ' Button4 speaks the text: Japanese goes through AqKanji2Koe into
                                ' koE and appears on the status line.
                                f.Button4.PerformClick()
                                Assert.Equal("水をください", f.ToolStripStatusLabel1.Text)
                                Assert.Equal("みずをください", koE)
                                ' CheckBox1 sends speech to SAPI; the single captured line shows
                                ' the Japanese speech wrote nothing to stderr.
                                f.CheckBox1.Checked = True
                                f.RichTextBox1.Text = "Water, please"
                                f.Button4.PerformClick()
                                f.CheckBox1.Checked = False
                            End Sub)
        ' Rate is 0 because Speed_N_Eng is 0 here; SpeechTests sets it back to 0 after using 3.
        Assert.Equal({"SAPI: rate=0 text=Water, please"}, said)
    End Sub

    <Fact>
    Public Sub Clear_EmptiesTheTextAndStartsANewTerm()
        Run(Sub()
                Dim f = MainForm()
                f.RadioButton3.Checked = True
                Choose(f.RadioButton6)
                f.RichTextBox1.Text = "痛いです"
                ' The caret is put at the end so the clear must reset it too: the next あ is then
                ' both the whole text and the selected term.
                f.RichTextBox1.Select(4, 0)
                f.Button6.PerformClick()
                Assert.Equal("", f.RichTextBox1.Text)
                Assert.Equal(Phrases("0").Count, Listed().Count)
                Tap(55, 55, 55, 55)     'あ
                Assert.Equal("あ", f.RichTextBox1.Text)
                Assert.Equal("あ", f.RichTextBox1.SelectedText)
            End Sub)
    End Sub

    <Fact>
    Public Sub Window_EnlargeAndBack_InFront_Framed()
        Run(Sub()
                Dim f = MainForm()
                Dim area = Screen.GetWorkingArea(f)
                ' ToolStripButton16 toggles: the first click takes the working area's top and
                ' height, and the second brings the height back to 600.
                f.ToolStripButton16.PerformClick()
                Assert.Equal(area.Top, f.Top)
                Assert.Equal(area.Height, f.Height)
                f.ToolStripButton16.PerformClick()
                Assert.Equal(600, f.Height)
                f.CheckBox2.Checked = True
                Assert.True(f.TopMost)
                f.CheckBox2.Checked = False
                Assert.False(f.TopMost)
                f.RadioButton12.Checked = True
                ' RadioButton12 turns on the list's grid lines.
                Assert.True(f.ListView1.GridLines)
            End Sub)
    End Sub
End Class
