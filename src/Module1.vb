''' <summary>
''' 発声: AqKanji2Koe で漢字かな文を音声記号列 (koE) にし、AquesTalk2 で WAV にして鳴らす。
''' 英語は SAPI (SAPI.SpVoice) で話す。
''' </summary>
Module Module1
    Public koE As String = ""           '最後に変換した音声記号列
    Public Speed_N As Integer           'AquesTalk2 の発声速度
    Public Speed_N_Eng As Integer       'SAPI の Rate

    ''' <summary>
    ''' Stays Nothing until s_Koechange loads a voice file; s_Hatusei hands it as it is to
    ''' AquesTalk2_Synthe.
    ''' </summary>
    Private phontDat() As Byte          '声の種類 (phont ファイル)
    Private hKanji2Koe As IntPtr        'AqKanji2Koe のハンドル (一度だけ作る)

    '文字列は char* で渡す（Declare の既定の VBByRefStr は Mono では UTF-8 の長さを文字数で戻す）
    Declare Function AquesTalk2_Synthe Lib "AquesTalk2" (<MarshalAs(UnmanagedType.LPStr)> ByVal koe As String, ByVal iSpeed As Integer, ByRef size As Integer, ByVal phontDat() As Byte) As IntPtr
    Declare Sub AquesTalk2_FreeWave Lib "AquesTalk2" (ByVal wav As IntPtr)
    Declare Function AqKanji2Koe_Create Lib "AqKanji2Koe" (<MarshalAs(UnmanagedType.LPStr)> ByVal pathDic As String, ByRef err As Integer) As IntPtr
    Declare Function AqKanji2Koe_Convert Lib "AqKanji2Koe" (ByVal handle As IntPtr, <MarshalAs(UnmanagedType.LPStr)> ByVal kanji As String, ByVal koe As System.Text.StringBuilder, ByVal nBufKoe As Integer) As Integer
    Declare Sub AqKanji2Koe_Release Lib "AqKanji2Koe" (ByVal handle As IntPtr)

    '声の変更
    Public Sub s_Koechange(ByVal phont As String)
        ' The name is appended to the fixed folder, so it can carry a subfolder, such as
        ' phont\aq_f1c.phont; a missing file throws from ReadAllBytes.
        phontDat = System.IO.File.ReadAllBytes("C:\q_talk_E\" & phont)
    End Sub

    '漢字かな文 → 音声記号列 (koE)
    Public Sub s_Onseihennkan(ByVal text As String)
        Dim err As Integer
        Dim yomi As New System.Text.StringBuilder(4096)
        ' A Zero handle means not created yet, so if creation returns Zero the next call tries
        ' again.
        If hKanji2Koe = IntPtr.Zero Then
            hKanji2Koe = AqKanji2Koe_Create("C:\q_talk_E\aq_dic", err)
        End If
        ' The converter gets the builder's capacity of 4096 as its limit; any non-zero return
        ' empties koE, so a failed conversion never leaves the previous reading behind.
        If AqKanji2Koe_Convert(hKanji2Koe, text, yomi, yomi.Capacity) = 0 Then
            koE = yomi.ToString()
        Else
            koE = ""
        End If
    End Sub

    '音声記号列を Speed_N で発声する
    Public Sub s_Hatusei(ByVal koe As String)
        Dim size As Integer
        ' size receives the WAV's byte count by reference; a Zero pointer means synthesis failed
        ' and nothing plays.
        Dim wavPtr As IntPtr = AquesTalk2_Synthe(koe, Speed_N, size, phontDat)
        If wavPtr = IntPtr.Zero Then Exit Sub
        ' The native buffer is copied into a managed array before AquesTalk2_FreeWave releases it;
        ' a size of 10 gives wav(0) to wav(9).
        Dim wav(size - 1) As Byte
        System.Runtime.InteropServices.Marshal.Copy(wavPtr, wav, 0, size)
        AquesTalk2_FreeWave(wavPtr)
        ' WaitToComplete blocks the calling thread until playback ends.
        My.Computer.Audio.Play(wav, AudioPlayMode.WaitToComplete)
    End Sub

    '英語の発声
    Public Sub s_Hatusei_Eng(ByVal text As String)
        ' Late binding creates a new voice on every call, so Rate picks up the current Speed_N_Eng
        ' each time.
        Dim voice As Object = CreateObject("SAPI.SpVoice")
        voice.Rate = Speed_N_Eng
        voice.Speak(text)
    End Sub

    '英語キーボードで打った一文字の発声
    Public Sub s_Hatusei_Eng_Moji(ByVal moji As String)
        ' Single letters take the same SAPI path and rate as whole sentences.
        s_Hatusei_Eng(moji)
    End Sub
End Module
