Imports System.IO

''' <summary>Speech: typed kana, Form4's Japanese and English speech, the English keyboard.</summary>
Public Class SpeechTests

    ''' <summary>
    ''' Length of sound.raw in the working folder, or 0 if it is missing; its growth is taken as
    ''' proof that sound was played.
    ''' </summary>
    Private Shared Function SoundBytes() As Long
        Dim f As New FileInfo("sound.raw")
        Return If(f.Exists, f.Length, 0)
    End Function

    <Fact>
    Public Sub TypedKana_IsConvertedAndPlayed()
        ' Measured first, because earlier tests may already have written to the file.
        Dim before = SoundBytes()
        Run(Sub()
                MainForm().RadioButton3.Checked = True
                ClearText()
                Tap(55, 175, 55, 175)   'さ
                ' Tapping a kana speaks it, so koE holds that kana's reading.
                Assert.Equal("さ", koE)
            End Sub)
        GC.Collect()    'Mono は鳴らし終えた音の出力を後始末の時に閉じ、そこでファイルに書かれる
        GC.WaitForPendingFinalizers()
        Dim waited = 0
        ' Polls every 100 ms for at most 5000 ms, that is 50 checks, for the file to grow.
        While SoundBytes() <= before AndAlso waited < 5000
            Threading.Thread.Sleep(100)
            waited += 100
        End While
        Assert.True(SoundBytes() > before)
    End Sub

    <Fact>
    Public Sub Form4JapaneseSpeech_FillsTheReadingFromKoE()
        Run(Sub()
                ClearText()
                Dim f4 = Global.talking.My.MyProject.Forms.Form4
                f4.Show()
                f4.TextBox1.Text = "今日は良い天気です"
                ' Button1 speaks the Japanese box: Form1's status line shows the text, and the
                ' reading made for speech fills TextBox2.
                f4.Button1.PerformClick()
                Assert.Equal("今日は良い天気です", MainForm().ToolStripStatusLabel1.Text)
                Assert.Equal("こんにちはよいてんきです", f4.TextBox2.Text)
                f4.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub EnglishSpeech_ReachesSapiWithTheEnglishRate()
        Dim said = StderrOf(Sub()
                                Dim f = MainForm()
                                ' Speed_N_Eng is a shared module field, so it is set back to 0 at
                                ' the end for the other tests.
                                Speed_N_Eng = 3
                                ClearText()
                                Dim f4 = Global.talking.My.MyProject.Forms.Form4
                                f4.Show()
                                f4.TextBox3.Text = "Good morning"
                                f4.Button2.PerformClick()
                                f4.Close()
                                f.RadioButton3.Checked = True
                                f.CheckBox1.Checked = True
                                ' With CheckBox1 on, sliding from あ's place to its upper-left
                                ' types b and speaks it at the same rate.
                                Tap(55, 55, 30, 30)     'b
                                f.CheckBox1.Checked = False
                                Speed_N_Eng = 0
                            End Sub)
        ' Two lines in order: Form4's English speech, then the typed letter.
        Assert.Equal({"SAPI: rate=3 text=Good morning", "SAPI: rate=3 text=b"}, said)
    End Sub
End Class
