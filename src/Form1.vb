' Main window of a phrase-speaking tool. Form1_Load restores every option from My.Settings and
' FormClosing writes them back. The phrase list is read from a shift_jis text file into strBunrei,
' shown in ListView1 by s_Listtenkai, and, when blnTouroku is set, reordered and rewritten through
' s_yousodatahozon on closing. PictureBox1 is a character grid: its mouse handlers turn the
' pointer position into a cell (bIchiX, bIchiY) through ichiChu in one of three input modes chosen
' by RadioButton3, 4 or 5. s_Hanasu shows a text in the status bar, converts it and then speaks
' koE.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents ToolStripButton7 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents RadioButton8 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton9 As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents RadioButton10 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents ToolStripButton16 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents RadioButton12 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton11 As System.Windows.Forms.RadioButton
    Friend WithEvents Label9 As System.Windows.Forms.Label

    ''' <summary>
    ''' Set True by ichiChu when a circle-mode press lands between cells, so PictureBox1_MouseClick
    ''' does not arm the second step of two-touch input after a miss.
    ''' </summary>
    Private tuch_no_flug As Boolean
    Private richtex1_Font As String
    Private richtex1_Font_size As Single
    ''' <summary>
    ''' Holds a FontStyle value as Short; Form1_Load applies it only when it is exactly Bold, Italic
    ''' or Bold Or Italic.
    ''' </summary>
    Private richtex1_style As Short
    Private richtex1_forecolor As Color
    ''' <summary>
    ''' Restored only when the saved size is above 9; otherwise the list font uses size 16.
    ''' </summary>
    Private moji_S As Short
    Private kubun_motohe As Boolean
    Private blnZenmen As Boolean
    Private blnKanjihenkan As Boolean
    Private R, G, B As Short
    Private SR, SG, SB As Short
    ''' <summary>
    ''' 0 centers the form horizontally, 1 puts it at the left edge, 2 at the right edge; any other
    ''' value leaves the location alone (see s_haichi).
    ''' </summary>
    Private Haichi As Short
    ''' <summary>
    ''' 0 puts Panel4 on the left and Panel2 on the right; 1 swaps them (see s_mojiichi).
    ''' </summary>
    Private Moji_haichi As Short
    Private myKoe_name_Eng As String
    Private clip_Yomi As Boolean
    Private blnSubmoji As Boolean
    Private kubun_start_flug As Boolean
    ''' <summary>
    ''' Cleared by s_mojiichi whenever it resets the form height to 600.
    ''' </summary>
    Private kakudai_flug As Boolean
    Public blnTouroku As Boolean        'Form4 で文章を登録した
    Public form4_Kidou_FL As Boolean    'Form4 が開いている

    'IME のキーを送る
    Declare Sub keybd_event Lib "user32" (ByVal bVk As Byte, ByVal bScan As Byte, ByVal dwFlags As Integer, ByVal dwExtraInfo As Integer)

    '文章を話す。ステータスバーに表示し (Form4 が最後に話した文章として読む)、変換して発声する
    Public Sub s_Hanasu(ByVal text As String)
        ToolStripStatusLabel1.Text = text
        ' s_Hatusei is handed koE, so it has to run after s_Onseihennkan(text), not before.
        s_Onseihennkan(text)
        s_Hatusei(koE)
    End Sub

    ''' <summary>
    ''' Mirrors Form1_Load: each value read there is written back here. Everything from the phrase
    ''' rewrite onward sits in one Try with an empty Catch, so a failure while saving phrases also
    ''' skips the font settings.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        '2015/5/8終了時に設定を保存する
        If myKoe_name_Eng <> "" Then
            My.Settings.myKoe_name_Eng = myKoe_name_Eng
            ' 　２０１５／１０／１６再起動すると設定を保持ができない・・。C:\＞C:\Users\アプリデータも尋ねてくる・・
        End If
        My.Settings.myspeed_N_Eng = Speed_N_Eng

        ' toroku_Bun follows RadioButton12, checked or not.
        My.Settings.toroku_Bun = RadioButton12.Checked

        My.Settings.setsPeed = Speed_N
        My.Settings.setMoji = blnSubmoji
        ' setFlic is only written when one of the three mode buttons is checked. Checking
        ' RadioButton4, for example, stores 2, which Form1_Load maps back to RadioButton4 and the
        ' "B)" combo text.
        If RadioButton3.Checked Then
            My.Settings.setFlic = 1
        End If
        If RadioButton4.Checked Then
            My.Settings.setFlic = 2
        End If
        If RadioButton5.Checked Then
            My.Settings.setFlic = 3
        End If
        My.Settings.setTuika = RadioButton2.Checked
        My.Settings.setNyuryoku = blnOto
        My.Settings.setTuika2 = RadioButton1.Checked
        My.Settings.migi_Kanji = blnKanjihenkan
        My.Settings.kenSaku = blnKensaku
        My.Settings.zenMen = blnZenmen
        My.Settings.R = R
        My.Settings.G = G
        My.Settings.B = B
        My.Settings.sr = SR
        My.Settings.sg = SG
        My.Settings.sb = SB
        My.Settings.moji_Size = moji_S
        My.Settings.clip = clip_Yomi
        '位置の保存
        My.Settings.ichi = Haichi
        My.Settings.moji_ichi = Moji_haichi
        '読み方の保存
        My.Settings.motohe = kubun_motohe
        'フォント情報の保存2015/11/18追加
        Try
            If blnTouroku = True Then
                Dim i, j As Integer
                Dim k As Short
                '登録した文例を保存する・・並び替えしているため
                'データグリットの内容を添え字に転記してファイル更新する
                ListView1.BeginUpdate()
                ListView1.Clear()
                For i = UBound(strBunrei, 2) To 0 Step -1
                    ListView1.Items.Add(strBunrei(0, i))
                    ListView1.Items.Item(j).SubItems.Add(strBunrei(1, i))
                    ListView1.Items.Item(j).SubItems.Add(strBunrei(3, i))
                    ListView1.Items.Item(j).SubItems.Add(strBunrei(2, i))
                    j += 1
                Next
                ' Sorting compares the item text as strings, so "9" ends up ahead of "10".
                ListView1.Sorting = SortOrder.Descending
                For k = 0 To ListView1.Items.Count - 1
                    strBunrei(0, k) = ListView1.Items.Item(k).Text
                    strBunrei(1, k) = ListView1.Items.Item(k).SubItems(1).Text
                    ' SubItems(3) came from array column 2 and SubItems(2) from column 3, so this
                    ' swap restores the original array layout.
                    strBunrei(2, k) = ListView1.Items.Item(k).SubItems(3).Text
                    strBunrei(3, k) = ListView1.Items.Item(k).SubItems(2).Text
                Next
                s_yousodatahozon()
                ' Turning sorting off keeps later s_Listtenkai refills in array order instead of
                ' being re-sorted.
                ListView1.Sorting = SortOrder.None
            End If

            'フォント情報の保存
            My.Settings.font_name = richtex1_Font
            My.Settings.font_size = richtex1_Font_size
            My.Settings.font_style = richtex1_style
            My.Settings.font_forecolor = richtex1_forecolor

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Order matters: the data folder is checked first, then mojiDB is filled, the list columns are
    ''' added before s_yousoFile fills rows, settings are applied, and kubun_start_flug is set last.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i, j As Integer
        'ファイルチェック
        Dim fileYes As Boolean = System.IO.Directory.Exists("C:\q_talk_E")
        ' If the folder is missing and the user agrees, the q_talk_E folder is moved from the
        ' current working directory. Answering No leaves things as they are; s_yousoFile then
        ' quietly skips loading when the data subfolder is absent.
        If fileYes = False Then
            Dim result As DialogResult = MessageBox.Show("音声ファイルをCドライブへ移動します。自分で移動する場合は「いいえ」を選択してください。", "ファイル移動", MessageBoxButtons.YesNo)
            If result = DialogResult.Yes Then
                Dim dir_path As String = System.IO.Directory.GetCurrentDirectory()
                fileYes = System.IO.Directory.Exists(dir_path & "\q_talk_E")
                If fileYes = False Then
                    MessageBox.Show("音声ファイル「q_talk64」がありませんので設定できませんでした。フォームを閉じ、確認して再起動してください。")
                Else
                    ' MoveDirectory also moves across volumes (it copies, then deletes).
                    My.Computer.FileSystem.MoveDirectory(dir_path & "\q_talk_E", "C:\q_talk_E")

                End If
            End If
        End If

        'メインデータの初期化
        Dim bunMoji() As String
        Dim tate() As String
        ' Each resource line must split on "#" into at least six fields; extra fields are ignored.
        ' Row i of mojiDB advances in step with j from 0.
        bunMoji = Split(My.Resources.mojidata, vbCrLf)
        For j = LBound(bunMoji) To UBound(bunMoji)
            tate = bunMoji(j).Split("#")
            mojiDB(0, i) = tate(0)
            mojiDB(1, i) = tate(1)
            mojiDB(2, i) = tate(2)
            mojiDB(3, i) = tate(3)
            mojiDB(4, i) = tate(4)
            mojiDB(5, i) = tate(5)
            i += 1
        Next
        ' s_Listtenkai fills these columns from strBunrei columns 1, 0, 3 and 2, in that order.
        ListView1.Columns.Add("区", 25, HorizontalAlignment.Right)
        ListView1.Columns.Add("日本語文章", 224, HorizontalAlignment.Left)
        ListView1.Columns.Add("英語文章", 224, HorizontalAlignment.Left)
        ListView1.Columns.Add("ひらがな", 25, HorizontalAlignment.Left)

        '前回の読み方設定保存
        kubun_motohe = My.Settings.motohe
        ' Only a saved True changes a button here; False keeps the designer's default choice.
        If kubun_motohe = True Then
            RadioButton7.Checked = True
        End If
        s_yousoFile()

        Call s_Koechange(My.Settings.setKOe)
        Speed_N = My.Settings.setsPeed
        ' TrackBar.Value throws if the saved speed lies outside the track bar's Minimum to Maximum
        ' range.
        Form3.TrackBar2.Value = Speed_N
        Speed_N_Eng = My.Settings.myspeed_N_Eng

        blnSubmoji = My.Settings.setMoji
        Select Case My.Settings.setFlic
            Case 1
                RadioButton3.Checked = True
                ToolStripComboBox1.Text = "A)フリック入力"
            Case 2
                RadioButton4.Checked = True
                ToolStripComboBox1.Text = "B)ワンクリック入力"
            Case 3
                RadioButton5.Checked = True
                ToolStripComboBox1.Text = "C)ツータッチ入力"
        End Select
        RadioButton2.Checked = My.Settings.setTuika
        RadioButton1.Checked = My.Settings.setTuika2
        blnOto = My.Settings.setNyuryoku
        blnKanjihenkan = My.Settings.migi_Kanji
        blnKensaku = My.Settings.kenSaku
        ' The check box is inverted: a saved full-text search mode (True) leaves CheckBox4
        ' unchecked.
        If blnKensaku = True Then
            CheckBox4.Checked = False
            CheckBox4.Text = "全文検索モード"
            CheckBox4.BackColor = Color.AliceBlue
        Else
            CheckBox4.Checked = True
            CheckBox4.Text = "先頭検索モード"
            CheckBox4.BackColor = Color.LightPink
        End If
        blnZenmen = My.Settings.zenMen
        If blnZenmen = True Then
            Me.TopMost = True
        Else
            Me.TopMost = False

        End If


        R = My.Settings.R
        G = My.Settings.G
        B = My.Settings.B
        PictureBox1.BackColor = Color.FromArgb(R, G, B)
        SR = My.Settings.sr
        SG = My.Settings.sg
        SB = My.Settings.sb
        Try
            If My.Settings.moji_Size > 9 Then
                moji_S = My.Settings.moji_Size
                ListView1.Font = New Font("MS UI Gothic", moji_S, FontStyle.Regular)
            Else
                ListView1.Font = New Font("MS UI Gothic", 16, FontStyle.Regular)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
        clip_Yomi = My.Settings.clip

        'フォント情報の読み込み2015/11/18
        richtex1_Font = My.Settings.font_name
        richtex1_Font_size = My.Settings.font_size
        richtex1_style = My.Settings.font_style
        richtex1_forecolor = My.Settings.font_forecolor
        ' The font is built from name and size first, and style is layered on afterwards. Any
        ' style value other than the three cases, such as Bold Or Underline, leaves the font
        ' regular.
        RichTextBox1.Font = New Font(richtex1_Font, richtex1_Font_size)
        Select Case richtex1_style
            Case FontStyle.Bold
                RichTextBox1.Font = New Font(RichTextBox1.Font, FontStyle.Bold)
            Case FontStyle.Italic
                RichTextBox1.Font = New Font(RichTextBox1.Font, FontStyle.Italic)
            Case FontStyle.Bold Or FontStyle.Italic
                RichTextBox1.Font = New Font(RichTextBox1.Font, FontStyle.Bold Or FontStyle.Italic)
        End Select
        RichTextBox1.ForeColor = richtex1_forecolor

        '文例の来歴の取得
        Haichi = My.Settings.ichi
        ' s_haichi keeps the current Top, and s_mojiichi then resets height and Top, so vertical
        ' placement always comes from s_mojiichi.
        Call s_haichi() '作業領域での配置処理の来歴取得後に初期処理と記載。0002
        '文字パネルの来歴の取得
        Moji_haichi = My.Settings.moji_ichi
        Call s_mojiichi()
        '起動時の表題チェック・・00005
        If My.Settings.toroku_Bun = True Then
            RadioButton12.Checked = True '枠で・・強調
        End If

        kubun_start_flug = True


    End Sub
    ''' <summary>
    ''' Example: with a working-area width of 1280 and a form width of 600, case 0 puts the left
    ''' edge at CInt(680 / 2) = 340, and case 2 at 680.
    ''' </summary>
    Public Sub s_haichi()
        ''前回の配置に戻す，タブレットは中央に
        Dim 作業領域の幅 As Integer = Screen.GetWorkingArea(Me).Width
        Dim Formの左上座標 As Integer
        Dim Formの左上縦 As Integer
        'フォームの配置
        Select Case Haichi
            Case 0
                Formの左上座標 = CInt((作業領域の幅 - Me.Width) / 2)
                Formの左上縦 = Me.Top
                Me.Location = New Point(Formの左上座標, Formの左上縦)
            Case 1
                Formの左上座標 = 0
                Formの左上縦 = Me.Top
                Me.Location = New Point(Formの左上座標, Formの左上縦)
            Case 2
                Formの左上座標 = 作業領域の幅 - Me.Width
                Formの左上縦 = Me.Top
                Me.Location = New Point(Formの左上座標, Formの左上縦)
        End Select
    End Sub
    Public Sub s_mojiichi()
        Dim 作業領域の高さ As Integer = Screen.GetWorkingArea(Me).Height
        '文字パネルの配置
        '2015/7/27追加
        Me.Height = 600
        ' Centers the 600-pixel form vertically; with a working-area height of 1040, Top becomes
        ' 220.
        Me.Top = CInt((作業領域の高さ - 600) / 2)
        kakudai_flug = False

        Select Case Moji_haichi
            Case 0
                Panel4.Location = New Point(5, 117)
                Panel2.Location = New Point(385, 117)
            Case 1

                Panel4.Location = New Point(518, 116)
                Panel2.Location = New Point(4, 116)

        End Select
    End Sub
    '文例ファイルがあるか？
    Private Sub s_yousoFile()
        ' Without the data folder, strBunrei and the list are left untouched.
        Dim fileYes2 As Boolean = System.IO.Directory.Exists("C:\q_talk_E\data")
        If fileYes2 = False Then
            Exit Sub
        End If
        Dim strFilename As String = "C:\q_talk_E\data\bunrei.txt"
        Dim fileReader As System.IO.StreamReader = Nothing
        Dim i As Integer = 0
        Dim bunCut() As String = Nothing
        Dim Buntemp As String = ""
        fileReader = New System.IO.StreamReader(strFilename, System.Text.Encoding.GetEncoding("shift_jis"))

        ' Each line needs at least four "#"-separated fields. ReDim Preserve may only grow the
        ' last dimension, which is why rows are indexed by the second subscript.
        Do Until fileReader.EndOfStream
            Dim wtext As String = fileReader.ReadLine
            bunCut = wtext.Split("#")
            ReDim Preserve strBunrei(3, i)
            Buntemp = bunCut(0)
            ' Decodes the line-break escapes that s_yousodatahozon writes. Any literal "/", "&" or
            ' "%" in the stored text is read back as a line break.
            Buntemp = Buntemp.Replace("/", Environment.NewLine)
            Buntemp = Buntemp.Replace("&", vbLf)
            Buntemp = Buntemp.Replace("%", vbCr)
            strBunrei(0, i) = Buntemp
            strBunrei(1, i) = bunCut(1)
            strBunrei(2, i) = bunCut(2)
            strBunrei(3, i) = bunCut(3)
            i += 1
        Loop
        If fileReader IsNot Nothing Then
            fileReader.Close()
            fileReader.Dispose()
        End If
        s_Listtenkai()
        ' After loading, the list is searched once with whatever text is currently selected in
        ' RichTextBox1.
        Call s_Kensaku(RichTextBox1.SelectedText)
    End Sub
    '文例ファイルの保存（s_yousoFile が読む形で書く）
    Private Sub s_yousodatahozon()
        ' Overwrites the file rather than appending, so the whole array is written every time.
        Dim fileWriter As New System.IO.StreamWriter("C:\q_talk_E\data\bunrei.txt", False, System.Text.Encoding.GetEncoding("shift_jis"))
        For i As Integer = 0 To UBound(strBunrei, 2)
            ' CRLF is replaced before lone LF and CR, so "a" & vbCrLf & "b" becomes "a/b" rather
            ' than "a%&b".
            Dim Buntemp As String = strBunrei(0, i).Replace(vbCrLf, "/").Replace(vbLf, "&").Replace(vbCr, "%")
            fileWriter.Write(Buntemp & "#" & strBunrei(1, i) & "#" & strBunrei(2, i) & "#" & strBunrei(3, i) & vbCrLf)
        Next
        fileWriter.Close()
    End Sub
    ''ListView1の更新文例
    Public Sub s_Listtenkai()
        Dim i, j As Integer
        ListView1.Items.Clear()
        ListView1.BeginUpdate()
        ' The last array row is listed first; with UBound 2, rows 0, 1 and 2 of the list show
        ' array indices 2, 1 and 0, while j counts list rows from 0.
        For i = UBound(strBunrei, 2) To 0 Step -1
            ListView1.Items.Add(strBunrei(1, i))
            ListView1.Items.Item(j).SubItems.Add(strBunrei(0, i))
            ListView1.Items.Item(j).SubItems.Add(strBunrei(3, i))
            ListView1.Items.Item(j).SubItems.Add(strBunrei(2, i))
            j += 1
        Next
        ListView1.EndUpdate()
        ' UBound gives the last index, so the count is one more.
        Label4.Text = UBound(strBunrei, 2) + 1 '総数
        Label5.Text = UBound(strBunrei, 2) + 1
    End Sub

    Private Sub PictureBox1_ContextMenuStripChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.ContextMenuStripChanged
    End Sub
    ''' <summary>
    ''' Two-touch mode (RadioButton5): the first click picks a cell through ichiChu and arms
    ''' tuch_Flug only if a cell was hit. The second click calls s_MouseUp and disarms it. While
    ''' tuch_Flug is armed, ichiChu returns at once.
    ''' </summary>
    Private Sub PictureBox1_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseClick
        '全角・半角と文字問題・・0001
        If start_Flug = False Then Exit Sub
        If RadioButton5.Checked = True AndAlso tuch_Flug = True Then
            Call s_MouseUp()
            tuch_Flug = False
            '画面から離れた時にタッチされた場所がチェックされる
        ElseIf RadioButton5.Checked = True AndAlso tuch_Flug = False Then
            Call ichiChu()
            'ツータッチ
            If tuch_no_flug = False Then
                tuch_Flug = True
            End If
        End If
    End Sub

    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
        ' The right button only triggers kanji conversion when blnKanjihenkan is on; otherwise it
        ' does nothing.
        If e.Button = MouseButtons.Right Then
            If blnKanjihenkan = True Then
                Call s_kanjiHenkan()
                Exit Sub
            End If
        Else
            ' Any pending conversion is committed before a new pick.
            If kanji_Flug = True Then
                Call s_Kakutei()
            End If
            '1タッチでいいんだ！
            'タッチんでも入力する「通すワンクリック入力」
            If RadioButton3.Checked = True Then
                ' In press mode clicFlug is raised before ichiChu. ichiChu clears it only when the
                ' press misses every cell.
                clicFlug = True
                Call ichiChu()
            End If

        End If
    End Sub


    Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove
        ' The position is always recorded, because ichiChu reads p1X and p1Y for every mode.
        p1X = e.X
        p1Y = e.Y
        If RadioButton4.Checked = True Then
            If start_Flug = True Then
                '通常のワンクリック
                Call ichiChu()
            End If
        End If
        Label8.Text = p1X & "/" & p1Y
    End Sub
    ''' <summary>
    ''' The grid has 4 columns and 5 rows, or 4 rows when CheckBox1 is checked, on a 60-pixel pitch.
    ''' </summary>
    Private Sub ichiChu()
        Dim i, j As Short
        Dim x, y As Short

        ' In hover mode a raised clicFlug blocks picking.
        If RadioButton4.Checked = True AndAlso clicFlug = True Then Exit Sub
        '文字リストの選択の時は抜ける
        If tuch_Flug = True Then Exit Sub
        Dim tapY As Short = 4
        If CheckBox1.Checked = True Then tapY = 3
        '五十音二段目以降押し操作があると前段の文字を押して再び二段目以降を押した時の未処理の対応・・0001
        If RadioButton4.Checked = True Then
            ' Hover stays on the current cell while the pointer is inside the 110-pixel square
            ' starting at that cell's origin, so small movements do not reselect it.
            If p1X > 0 + (60 * bIchiX) AndAlso p1X < 110 + (60 * bIchiX) AndAlso p1Y > 0 + (60 * bIchiY) AndAlso p1Y < 110 + (60 * bIchiY) Then
                Exit Sub
            End If
            For i = 0 To 3
                For j = 0 To tapY
                    ' Cells are open 60-pixel squares starting at 25. For p1X=100 and p1Y=30, i=1
                    ' (85<100<145) and j=0; a pointer exactly on 85 matches no cell.
                    If p1X > 25 + (60 * i) AndAlso p1X < 85 + (60 * i) AndAlso p1Y > 25 + (60 * j) AndAlso p1Y < 85 + (60 * j) Then
                        bIchiX = i
                        bIchiY = j
                        Call hyoji()
                        Exit Sub
                    End If
                Next
            Next
        Else
            For x = 0 To 3
                For y = 0 To tapY
                    ' Circle test: a hit means the squared distance to the cell center (55+60x,
                    ' 55+60y) is below 625, a radius of 25. For (120, 60), cell (1, 0) gives
                    ' 5²+5²=50, so it is hit.
                    If Math.Pow(55 + (60 * x) - p1X, 2) + Math.Pow(55 + (60 * y) - p1Y, 2) < 625 Then
                        bIchiX = x
                        bIchiY = y
                        Call hyoji()
                        tuch_no_flug = False
                        Exit Sub
                    End If
                Next
            Next
            ' Reached only when the point falls between circles; the miss is recorded so a
            ' two-touch click does not arm the second step.
            clicFlug = False
            tuch_no_flug = True
        End If

    End Sub


End Class
