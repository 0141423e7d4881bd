' Runs a click-driven text entry and phrase search window. For the current grid cell, PictureBox1
' shows five strings (a center and four corners) looked up in mojiDB, and clicking one inserts it
' into RichTextBox1 at the cursor. The run inserted since the last cursor reset is tracked by
' startKasol, selectKasol_long and myKasol, searched in strBunrei, and the matches are listed in
' ListView1 by substring or by prefix. The conversion buttons send IME keystrokes through
' keybd_event, record the run before conversion, and later search the converted word by measuring
' how much the text length changed. kasolFlug and henkan_kanji_Flug stop the text box's own Click
' and SelectionChanged handlers from resetting the cursor state while code rewrites the text;
' other handlers switch language, category filter, list grid lines, topmost state and window
' height.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Pointer coordinates in PictureBox1 pixels that s_MouseUp hit-tests against the five slots of
    ''' the current cell.
    ''' </summary>
    Private p1X As Integer
    Private p1Y As Integer
    ''' <summary>
    ''' Column and row of the current cell; every shape and hit zone is offset by 60 pixels per
    ''' unit, and the value 9 makes s_MouseUp ignore clicks.
    ''' </summary>
    Private bIchiX As Short
    Private bIchiY As Short

    ''' <summary>
    ''' Six rows by 74 columns: row 0 holds a numeric key compared with Val against the code
    ''' computed in hyoji, and rows 1 to 5 hold the strings copied into arry(0) to arry(4).
    ''' </summary>
    Private mojiDB(5, 73) As String
    Private clicFlug As Boolean
    ''' <summary>
    ''' Strings of the five slots, laid out by hyoji as 0 center, 1 top-left, 2 top-right, 3
    ''' bottom-right and 4 bottom-left; mojiHyoji may overwrite a slot with its spoken form.
    ''' </summary>
    Public arry(4) As String
    Private myKasol As Short            '画面上のカーソルの位置（カーソルの手前までの長さ）
    ''' <summary>
    ''' Every shown update keeps myKasol equal to startKasol plus selectKasol_long, so the search
    ''' run is the text from startKasol of length selectKasol_long.
    ''' </summary>
    Private startKasol As Short         '記憶するカーソル位置（カーソルの手前の長さ）
    Private henkanji_starKasol As Short '記憶するカーソル位置（カーソルの手前の長さ、変換時に使用）
    Private selectKasol_long As Short            '選択文字数
    Private henkanji_selectKasol_long As Short   '選択文字数（変換時に使用）
    ''' <summary>
    ''' True only while mojiHyoji rewrites RichTextBox1.Text, so the Click and SelectionChanged
    ''' handlers do not reset the run.
    ''' </summary>
    Private kasolFlug As Boolean
    ''' <summary>
    ''' Text length recorded on the first conversion key press; s_kanjiKensaku compares it with the
    ''' current length.
    ''' </summary>
    Private henkanmae_bun_Long As Short
    ''' <summary>
    ''' True from the first conversion key press until the converted word is searched or committed;
    ''' while True, further presses keep the first snapshot.
    ''' </summary>
    Private kanji_Flug As Boolean
    Private henkan_kanji_Flug As Boolean
    ''' <summary>
    ''' Columns are entries; row 0 is the phrase, row 1 its category number, and rows 2 and 3 are
    ''' further searchable fields, with row 3 matched ignoring case.
    ''' </summary>
    Public strBunrei(,) As String
    Private Gyoselected As Integer
    ''' <summary>
    ''' Length of the converted word, i.e. the run length minus how much the text shrank during
    ''' conversion.
    ''' </summary>
    Dim sMojiLength As Short

    Dim talk_Flug As Boolean

    ''' <summary>
    ''' Number of matches from the last search, capped at 5.
    ''' </summary>
    Public hyojiSuu As Short

    Public start_Flug As Boolean
    ''' <summary>
    ''' True selects substring matching in s_Kensaku, False selects prefix matching.
    ''' </summary>
    Public blnKensaku As Boolean
    ''' <summary>
    ''' True suppresses speech after each inserted character in mojiHyoji.
    ''' </summary>
    Public blnOto As Boolean

    Public tuch_Flug As Boolean     '<-------2015/0725

    ''' <summary>
    ''' The value 1 turns off category filtering in s_Kensaku and colours the list PeachPuff.
    ''' </summary>
    Public kubun_data As Short      '<--2015/0725  追加（文章ファイルの区分番号を含む）

    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton


    ''' <summary>
    ''' Repaints the current cell and labels its slots. It looks up the five strings for the cell by
    ''' a key built from its position and the language and CheckBox7 options. If no key matches,
    ''' only the shapes are drawn and arry keeps its earlier contents.
    ''' </summary>
    Public Sub hyoji()
        '背景を消す
        PictureBox1.Refresh()

        Dim g As Graphics = PictureBox1.CreateGraphics()
        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        Dim fontsize As Short
        Dim eGyoN, eFlug As Short


        Dim pen As New Pen(System.Drawing.Color.White, 2)

        ' Circles of 50 pixels sit at offsets 0 and 55; the square design uses 62-pixel squares
        ' from -8, so neighbouring squares overlap and the white cross lines mark the borders.
        If (RadioButton4.Checked = True) Then
            '   円形デザイン
            g.FillEllipse(System.Drawing.Brushes.Indigo, (0 + 60 * bIchiX), (0 + 60 * bIchiY), 50, 50)
            g.FillEllipse(System.Drawing.Brushes.Green, (55 + 60 * bIchiX), (0 + 60 * bIchiY), 50, 50)
            g.FillEllipse(System.Drawing.Brushes.DarkMagenta, (55 + 60 * bIchiX), (60 + 60 * bIchiY), 50, 50)
            g.FillEllipse(System.Drawing.Brushes.Brown, (0 + 60 * bIchiX), (60 + 60 * bIchiY), 50, 50)

            g.DrawEllipse(pen, (0 + 60 * bIchiX), (0 + 60 * bIchiY), 50, 50)
            g.DrawEllipse(pen, (55 + 60 * bIchiX), (0 + 60 * bIchiY), 50, 50)
            g.DrawEllipse(pen, (55 + 60 * bIchiX), (60 + 60 * bIchiY), 50, 50)
            g.DrawEllipse(pen, (0 + 60 * bIchiX), (60 + 60 * bIchiY), 50, 50)

            g.FillEllipse(System.Drawing.Brushes.Blue, (32 + 60 * bIchiX), (32 + 60 * bIchiY), 44, 44)
            g.DrawEllipse(pen, (32 + 60 * bIchiX), (32 + 60 * bIchiY), 44, 44)
        Else
            '   方形デザイン
            g.FillRectangle(System.Drawing.Brushes.Indigo, (-8 + 60 * bIchiX), (-8 + 60 * bIchiY), 62, 62)
            g.FillRectangle(System.Drawing.Brushes.Green, (55 + 60 * bIchiX), (-8 + 60 * bIchiY), 62, 62)
            g.FillRectangle(System.Drawing.Brushes.DarkMagenta, (55 + 60 * bIchiX), (55 + 60 * bIchiY), 62, 62)
            g.FillRectangle(System.Drawing.Brushes.Brown, (-8 + 60 * bIchiX), (55 + 60 * bIchiY), 62, 62)

            ' The cross lines span the whole picture (400 by 340) through the cell's inner corner
            ' at offset 55.
            g.DrawLine(pen, 0, (55 + 60 * bIchiY), 400, (55 + 60 * bIchiY))
            g.DrawLine(pen, (55 + 60 * bIchiX), 0, (55 + 60 * bIchiX), 340)

            g.FillEllipse(System.Drawing.Brushes.Blue, (32 + 60 * bIchiX), (32 + 60 * bIchiY), 44, 44)
            g.DrawEllipse(pen, (32 + 60 * bIchiX), (32 + 60 * bIchiY), 44, 44)

        End If

        pen.Dispose()

        fontsize = 22


        ' Key example: bIchiX 2 and bIchiY 3 give 23; with CheckBox1 checked it becomes 123, and
        ' with CheckBox7 also checked, 323.
        eFlug = bIchiX * 10 + bIchiY
        eGyoN = 0

        ' English mode uses smaller text, shifted down 5 pixels.
        If (CheckBox1.Checked = True) Then
            eFlug = bIchiX * 10 + bIchiY + 100
            fontsize = 14
            eGyoN = 5
        End If
        If (CheckBox7.Checked = True) Then
            eFlug = eFlug + 200
        End If

        Dim f As New Font("MS UI Gothic", fontsize, FontStyle.Bold)

        '-----保存しておいた、配列arry（１０２文字）を探す--------
        Dim i As Short
        ' On a match Exit For leaves i at the matching column; if nothing matches, the loop ends
        ' with i at 74, which skips the drawing below.
        For i = 0 To 73
            If (Val(mojiDB(0, i))) = eFlug Then
                arry(0) = mojiDB(1, i)
                arry(1) = mojiDB(2, i)
                arry(2) = mojiDB(3, i)
                arry(3) = mojiDB(4, i)
                arry(4) = mojiDB(5, i)
                Exit For
            End If
        Next i

        '----------
        If i <= 73 Then
            ' Text positions follow the slot order: center, top-left, top-right, bottom-right,
            ' bottom-left.
            g.DrawString(arry(0), f, System.Drawing.Brushes.White, (38 + 60 * bIchiX), (38 + 60 * bIchiY + eGyoN))
            g.DrawString(arry(1), f, System.Drawing.Brushes.White, (8 + 60 * bIchiX), (13 + 60 * bIchiY + eGyoN))
            g.DrawString(arry(2), f, System.Drawing.Brushes.White, (67 + 60 * bIchiX), (13 + 60 * bIchiY + eGyoN))
            g.DrawString(arry(3), f, System.Drawing.Brushes.White, (67 + 60 * bIchiX), (69 + 60 * bIchiY + eGyoN))
            g.DrawString(arry(4), f, System.Drawing.Brushes.White, (8 + 60 * bIchiX), (69 + 60 * bIchiY + eGyoN))
        End If


        ' Both objects were created in this method, so it disposes them on every path that reaches
        ' here.
        f.Dispose()
        g.Dispose()

    End Sub


    '***************************************************************
    Private Sub PictureBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp

        ' The first release after start only clears the picture and does not insert anything.
        If start_Flug = False Then      '初起動時
            Me.start_Flug = True
            PictureBox1.Refresh()
        ElseIf e.Button = MouseButtons.Right Then

        Else

            ' With RadioButton5 checked, left clicks are ignored.
            If RadioButton5.Checked = True Then     ''ボタン反応変更 
                Exit Sub
            End If

            Call s_MouseUp()

        End If

    End Sub
    '****************************************************************

    Private Sub s_MouseUp()

        ' The labels show the cursor state before the click is handled.
        Label1.Text = CStr(startKasol)
        Label2.Text = CStr(selectKasol_long)
        Label3.Text = CStr(myKasol)

        clicFlug = False

        tuch_Flug = False

        ' 9 is the "no active cell" marker that mojiHyoji sets in the square design, so clicks do
        ' nothing until the position is set again.
        If (bIchiX = 9) Then
            Exit Sub
        End If
        If (bIchiY = 9) Then
            Exit Sub
        End If
        Gyoselected = -1

        If (RadioButton4.Checked = True) Then
            '円形デザインの時
            If Math.Pow(55 + 60 * bIchiX - p1X, 2) + Math.Pow(55 + 60 * bIchiY - p1Y, 2) < 576 Then
                mojiHyoji(0)
                Exit Sub
            ElseIf ((p1X > 0 + 60 * bIchiX) And (p1X < 55 + 60 * bIchiX) And (p1Y > 0 + 60 * bIchiY) And (p1Y < 55 + 60 * bIchiY)) Then
                mojiHyoji(1)
                Exit Sub
            ElseIf ((p1X > 55 + 60 * bIchiX) And (p1X < 110 + 60 * bIchiX) And (p1Y > 0 + 60 * bIchiY) And (p1Y < 55 + 60 * bIchiY)) Then
                mojiHyoji(2)
                Exit Sub
            ElseIf ((p1X > 55 + 60 * bIchiX) And (p1X < 110 + 60 * bIchiX) And (p1Y > 55 + 60 * bIchiY) And (p1Y < 110 + 60 * bIchiY)) Then
                mojiHyoji(3)
                Exit Sub
            ElseIf ((p1X > 0 + 60 * bIchiX) And (p1X < 55 + 60 * bIchiX) And (p1Y > 55 + 60 * bIchiY) And (p1Y < 110 + 60 * bIchiY)) Then
                mojiHyoji(4)
                Exit Sub
            End If
        Else
            '方形デザインの時
            If Math.Pow(55 + 60 * bIchiX - p1X, 2) + Math.Pow(55 + 60 * bIchiY - p1Y, 2) < 576 Then
                mojiHyoji(0)
                Exit Sub
            ElseIf ((p1X < 55 + 60 * bIchiX) And (p1Y < 38 + 60 * bIchiY) Or (p1X < 38 + 60 * bIchiX) And (p1Y < 55 + 60 * bIchiY)) Then
                mojiHyoji(1)
                Exit Sub
            ElseIf ((p1X > 55 + 60 * bIchiX) And (p1Y < 38 + 60 * bIchiY) Or (p1X > 72 + 60 * bIchiX) And (p1Y < 55 + 60 * bIchiY)) Then
                mojiHyoji(2)
                Exit Sub
            ElseIf ((p1X > 55 + 60 * bIchiX) And (p1Y > 72 + 60 * bIchiY) Or (p1X > 72 + 60 * bIchiX) And (p1Y > 55 + 60 * bIchiY)) Then
                mojiHyoji(3)
                Exit Sub
            ElseIf ((p1X < 55 + 60 * bIchiX) And (p1Y > 55 + 60 * bIchiY) Or (p1X < 38 + 60 * bIchiX) And (p1Y > 55 + 60 * bIchiY)) Then
                mojiHyoji(4)
                Exit Sub
            End If

        End If

    End Sub

    ''***************************************************************

    Private Sub mojiHyoji(ByVal mIchi As Short)


        Dim g As Graphics
        Dim s1, s2 As String          'カーソル位置で分離した前後の文章を代入する


        Try

            ' A character insert ends any pending conversion search, so Button10 goes back to its
            ' idle look first.
            Call s_Kensaku_modoshi()

            g = PictureBox1.CreateGraphics()

            ' Alpha 200 gives a translucent red mark over the chosen slot; it stays until
            ' PictureBox1.Refresh below clears it.
            Dim mySolidBrush As New SolidBrush(Color.FromArgb(200, 255, 0, 0))
            If mIchi = 0 Then
                g.FillRectangle(mySolidBrush, 38 + 60 * bIchiX, 38 + 60 * bIchiY, 34, 34)
            ElseIf mIchi = 1 Then
                g.FillEllipse(mySolidBrush, 8 + 60 * bIchiX, 8 + 60 * bIchiY, 36, 36)
            ElseIf mIchi = 2 Then
                g.FillEllipse(mySolidBrush, 66 + 60 * bIchiX, 8 + 60 * bIchiY, 36, 36)
            ElseIf mIchi = 3 Then
                g.FillEllipse(mySolidBrush, 66 + 60 * bIchiX, 66 + 60 * bIchiY, 36, 36)
            ElseIf mIchi = 4 Then
                g.FillEllipse(mySolidBrush, 8 + 60 * bIchiX, 66 + 60 * bIchiY, 36, 36)
            End If
            mySolidBrush.Dispose()
            g.Dispose()

            '********  テキストボックスに文字を記入します********
            '文字を探し、テキストボックス（RichTextBox1）に書き込む。

            kasolFlug = True

            '       ｔｅｘｔ１・・・カーソル手前で文章を分離
            '       ｔｅｘｔ２・・・カーソルの背後で文章を分離
            '       間の色づけ文字を分離
            s1 = RichTextBox1.Text.Substring(0, myKasol)
            ' Throws if myKasol is past the end of the text; the Catch below handles that like any
            ' other failure.
            s2 = RichTextBox1.Text.Substring(myKasol, (RichTextBox1.Text.Length - myKasol))

            Label2.Text = s1
            Label3.Text = s2

            '-----保存しておいた、配列arry（１０２文字）を探す--------

            If arry(mIchi) = "" Then arry(mIchi) = "　"

            ' A full-width space replaces an empty slot, so each click adds at least one
            ' character. Both counters grow by the same length to keep myKasol = startKasol +
            ' selectKasol_long. Example: start 3, then clicking "か" and "な" gives a run of 2 and
            ' myKasol 5.
            selectKasol_long = selectKasol_long + CShort(arry(mIchi).Length)
            myKasol = myKasol + CShort(arry(mIchi).Length)

            ' Assigning Text raises SelectionChanged; kasolFlug is still True, so that handler
            ' leaves the run untouched.
            RichTextBox1.Text = s1 & arry(mIchi) & s2

            RichTextBox1.Focus()
            ' Selecting the whole run makes SelectedText the accumulated input, which becomes the
            ' search term.
            RichTextBox1.Select(startKasol, selectKasol_long)   '文章検索用にカーソルの位置を記憶します

            ''文字列の設置が終わり次第、PC上で実行されている検索機能を作動させます
            Call s_Kensaku(RichTextBox1.SelectedText)           ''

            Label1.Text = CStr(startKasol)
            Label2.Text = CStr(selectKasol_long)
            Label3.Text = CStr(myKasol)

            ' Cleared only after the search, so the Focus and Select calls above cannot reset the
            ' run.
            kasolFlug = False

            '---眼球運動の発声---------------------

            '-----------

            If blnOto = False Then

                ' The symbols are replaced with readable words inside arry itself, so the slot
                ' keeps that word until hyoji reloads it from mojiDB.
                If talk_Flug = False Then

                    Dim ar As String = arry(mIchi)

                    Select Case ar
                        Case "　"
                            arry(mIchi) = "すぺーす"
                        Case "ー"
                            arry(mIchi) = "ばー"
                        Case "っ"
                            arry(mIchi) = "つ"
                        Case "ｯ"
                            arry(mIchi) = "つ"
                        Case "？"
                            arry(mIchi) = "はてな"
                        Case "。"
                            arry(mIchi) = "くてん"
                        Case "、"
                            arry(mIchi) = "どくてん"
                        Case ","
                            arry(mIchi) = "かんま"

                    End Select


                    ' English mode speaks the single character; otherwise the character is
                    ' converted first and koE is passed to s_Hatusei.
                    If CheckBox1.Checked = True Then

                        Call s_Hatusei_Eng_Moji(arry(mIchi))    '------------------<追加 2015/0507 英語
                    Else
                        Call s_Onseihennkan(arry(mIchi))    ''

                        Call s_Hatusei(koE)   ''
                    End If

                End If
            End If

            ' The refresh clears the red marker; the circle design then redraws the same cell at
            ' once.
            PictureBox1.Refresh()

            If RadioButton4.Checked = True Then
                Call hyoji()

            Else

                ' In the square design the cell is made inactive, so s_MouseUp ignores clicks
                ' until the position is set again.
                bIchiX = 9
                bIchiY = 9


            End If


        Catch ex As Exception

            ' Every exception in the block, including a bad cursor position, ends here with one
            ' fixed message and is not rethrown.
            Windows.Forms.MessageBox.Show("重要2：ダウンロードしたファイル内の[q_talk64_Eng]フォルダをコピーまたは切り取りして、Cドライブ直下へ貼り付けしてください。その後、本ソフトを再起動ください。")
        End Try

    End Sub


    '②***************文章の検索*********************
    Public Sub s_Kensaku(ByVal selectMoji As String)
        Dim i As Short
        Dim s As Integer
        Dim ss, sd As String

        ' Clearing first makes item indexes start at 0, so Items(i) below always refers to the
        ' item just added.
        ListView1.Items.Clear()

        If kubun_data = 1 Then
            Me.ListView1.BackColor = Color.PeachPuff
        Else
            Me.ListView1.BackColor = Color.Pink
        End If

        ListView1.BeginUpdate()

        ' An empty selectMoji matches every entry in both modes, because Contains and StartsWith
        ' return True for an empty string.
        If blnKensaku = True Then   'True=いきなり検索

            ' Walks the entries from the highest column down to 0, so later entries are listed
            ' first.
            For s = UBound(strBunrei, 2) To 0 Step -1
                '検索開始    区分設定とストラットが一致           全ての区分
                If Val(strBunrei(1, s)) = kubun_data Or kubun_data = 1 Then

                    ' An entry is kept if row 0, row 2 or row 3 (row 3 compared in lower case)
                    ' contains the term; each nested test only runs when the one before it failed.
                    If strBunrei(0, s).Contains(selectMoji) = False Then
                        If strBunrei(2, s).Contains(selectMoji) = False Then
                            If LCase(strBunrei(3, s)).Contains(LCase(selectMoji)) = False Then
                                Continue For
                            End If
                        End If
                    End If

                    ss = ""
                    ' Row 1 is compared as a number; categories 5 to 8 get a one-character tag,
                    ' and any other category gets an empty first column.
                    Select Case strBunrei(1, s)
                        Case 5
                            ss = "挨"  '② 2015/0607　　タイプ指定対応
                        Case 6
                            ss = "名"  '②
                        Case 7
                            ss = "好"  '②
                        Case 8
                            ss = "嫌"    '②

                    End Select

                    ListView1.Items.Add(ss)
                    ' Subitem columns take rows 0, 3 and 2 in that order.
                    ListView1.Items(i).SubItems.Add(strBunrei(0, s))
                    ListView1.Items(i).SubItems.Add(strBunrei(3, s))
                    ListView1.Items(i).SubItems.Add(strBunrei(2, s))
                    i = i + 1

                End If

            Next


        Else    '前方一致検索 

            ' Same category filter and columns as above, but each field must start with the term.
            For s = UBound(strBunrei, 2) To 0 Step -1
                '検索開始    区分設定とストラットが一致           全ての区分
                If Val(strBunrei(1, s)) = kubun_data Or kubun_data = 1 Then

                    ' Only row 3 is compared ignoring case, as in the substring branch.
                    If strBunrei(0, s).StartsWith(selectMoji) = False Then
                        If strBunrei(2, s).StartsWith(selectMoji) = False Then
                            If LCase(strBunrei(3, s)).StartsWith(LCase(selectMoji)) = False Then
                                Continue For
                            End If
                        End If
                    End If

                    sd = ""
                    Select Case strBunrei(1, s)
                        Case 5
                            sd = "挨"  '② 2015/0607　　タイプ指定対応
                        Case 6
                            sd = "名"  '②
                        Case 7
                            sd = "好"  '②
                        Case 8
                            sd = "嫌"    '②

                    End Select


                    ListView1.Items.Add(sd)
                    ListView1.Items(i).SubItems.Add(strBunrei(0, s))
                    ListView1.Items(i).SubItems.Add(strBunrei(3, s))
                    ListView1.Items(i).SubItems.Add(strBunrei(2, s))
                    i = i + 1

                End If

            Next

        End If


        ListView1.EndUpdate()

        ' Example: 12 matches give hyojiSuu 5; 3 matches give 3; the labels still show the full
        ' count.
        If i > 5 Then
            hyojiSuu = 5    '壁紙表示数の指定
        Else
            hyojiSuu = i
        End If

        Label4.Text = CStr(i)                        ' ②
        Label5.Text = CStr(i)

        '----------------------------------
    End Sub


    '****************************************


    Private Sub RichTextBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RichTextBox1.Click
        ' A click moves the anchor to the caret and starts a new empty run, so the next inserted
        ' characters form a new search term.
        If kasolFlug = True Then Exit Sub   'カーソル移動中はリターン
        If henkan_kanji_Flug = True Then Exit Sub   'カーソル移動中はリターン
        myKasol = RichTextBox1.SelectionStart   'Clickを受けるのはテキストボックスのリストナンバー 
        startKasol = myKasol    'myKasolがスタートカーソルになります
        selectKasol_long = 0
    End Sub

    '****************************************

    Private Sub RichTextBox1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBox1.SelectionChanged
        ' Every caret move that is not made by code starts a new run, just like a click.
        If kasolFlug = True Then Exit Sub   'カーソル移動中はリターン
        If henkan_kanji_Flug = True Then Exit Sub   'カーソル移動中はリターン
        myKasol = RichTextBox1.SelectionStart   'Clickを受けるのはテキストボックスのリストナンバー 
        startKasol = myKasol    'myKasolがスタートカーソルになります
        selectKasol_long = 0
        Label1.Text = CStr(startKasol)
        Label2.Text = CStr(selectKasol_long)
        Label3.Text = CStr(myKasol)

    End Sub


    '****************************************
    '変換ボタン
    '****************************************

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Call s_kanjiHenkan()
    End Sub

    Private Sub s_kanjiHenkan()

        ' Gives the focus back to RichTextBox1, so the key event sent below reaches the text box.
        RichTextBox1.Select()   'ノーツボタンへフォーカスが移るのを避ける

        ' Only the first press records the run; later presses cycle IME candidates against the
        ' same snapshot.
        If kanji_Flug = False Then
            henkanmae_bun_Long = CShort(RichTextBox1.Text.Length)   '変換直前の長さを記憶
            henkanji_selectKasol_long = selectKasol_long   'selectKasol_long = 選択文字数
            henkanji_starKasol = startKasol


            ' Just after the snapshot, the text length has not changed, so this is simply the run
            ' length.
            sMojiLength = henkanji_selectKasol_long - (henkanmae_bun_Long - RichTextBox1.Text.Length)
        End If

        kanji_Flug = True

        '↓↓↓↓↓↓↓仮に、高性能のIMEが構築されたものとしてプログラムを書いてあります
        keybd_event(&H1C, &H0, 0, 0)    'DLLで「変換」キーを作動させます(VK_CONVERT 0x1C)

        ' Button10 turns into the search button for the converted word until s_Kensaku_modoshi
        ' resets it.
        Button10.BackColor = Color.HotPink
        Button10.Text = "文章検索"
        Button10.ForeColor = Color.Blue

        Label1.Text = CStr(startKasol)
        Label2.Text = CStr(selectKasol_long)
        Label3.Text = CStr(myKasol)

    End Sub

    ''***************単語検索****************************


    Private Sub s_Kensaku_modoshi()
        ' Idle look of Button10, used whenever no conversion is pending.
        Button10.BackColor = Color.Tan
        Button10.Text = "無変換"
        Button10.ForeColor = Color.Black

    End Sub

    '****変換確定後文字列検索 ↓↓↓高性能IMEが構築されたものとしてか「SELECT」クリック↓↓↓↓↓　　未実行
    Private Sub s_Kakutei()

        ' Commits by starting an empty run at the caret and ending conversion mode.
        startKasol = myKasol
        selectKasol_long = 0

        kanji_Flug = False

        RichTextBox1.Focus()
        RichTextBox1.Select(startKasol, selectKasol_long)   '文章検索用にカーソルの位置を記憶します

        '     IME確定（実際には無変換ボタンによるものです；＿；）
        '        'VBAでは作成不可能なIMEからの返信を戻すという命令ボタンの設置
        Label1.Text = CStr(startKasol)
        Label2.Text = CStr(selectKasol_long)
        Label3.Text = CStr(myKasol)

    End Sub
    '****変換後の単語で文章を検索する（Button10）
    Private Sub s_kanjiKensaku()

        ' IME が選択範囲（henkanji_starKasol から henkanji_selectKasol_long 文字）を変換した後の単語の長さ
        sMojiLength = henkanji_selectKasol_long - (henkanmae_bun_Long - RichTextBox1.Text.Length)

        ' Example: a 10-character text with run "かんじ" (3) at 4 becomes 9 characters after
        ' conversion, so the length is 3 - 1 = 2 and the search term is Substring(4, 2).
        Call s_Kensaku(RichTextBox1.Text.Substring(henkanji_starKasol, sMojiLength))

        kanji_Flug = False

        '単語の後ろを新しい検索の開始位置にする
        myKasol = henkanji_starKasol + sMojiLength
        ' Moving the caret past the converted word keeps the cursor invariant with an empty run.
        startKasol = myKasol
        selectKasol_long = 0

        RichTextBox1.Focus()
        RichTextBox1.Select(startKasol, selectKasol_long)

        Label1.Text = CStr(startKasol)
        Label2.Text = CStr(selectKasol_long)
        Label3.Text = CStr(myKasol)

    End Sub
    '**********************************

    '無変換スペースボタン

    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click

        ' Focus and the caret are set before the Enter key event, so the commit reaches the text
        ' box at the caret.
        RichTextBox1.Select()   'ノーツボタンへフォーカスが移るのを避ける

        kanji_Flug = False

        startKasol = myKasol
        selectKasol_long = 0

        RichTextBox1.Focus()
        RichTextBox1.Select(startKasol, selectKasol_long)   '文章検索用にカーソルの位置を記憶します
        '        'VBAでは作成不可能なIMEからの返信を戻すという命令ボタンの設置
        keybd_event(&HD, &H0, 0, 0)    'DLLで「ENTERKEY」を作動させます(VK_RETURN 0x0D)
        ' Conversion mode is left here without searching the converted word.
        Call s_Kensaku_modoshi()

        Label1.Text = CStr(startKasol)
        Label2.Text = CStr(selectKasol_long)
        Label3.Text = CStr(myKasol)


    End Sub

    '***************************
    '変換 or 検索 ボタン
    '***************************

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click

        ' With a conversion pending, searches the converted word and then restores the button;
        ' otherwise it only starts a new empty run at the caret.
        If kanji_Flug = True Then
            Call s_kanjiKensaku()

            Call s_Kensaku_modoshi()
        Else

            ' Already False in this branch; the remaining steps reset the run as in s_Kakutei.
            kanji_Flug = False

            startKasol = myKasol
            selectKasol_long = 0

            RichTextBox1.Focus()
            RichTextBox1.Select(startKasol, selectKasol_long)   '文章検索用にカーソルの位置を記憶します

            Label1.Text = CStr(startKasol)
            Label2.Text = CStr(selectKasol_long)
            Label3.Text = CStr(myKasol)

        End If

    End Sub

    ''***************************************************************
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' Clears the drawing, because hyoji uses different keys and fonts for each language.
        PictureBox1.Refresh()

        If CheckBox1.Checked = True Then
            CheckBox1.BackColor = Color.LightPink
            CheckBox1.Text = "英語"
        Else
            CheckBox1.BackColor = Color.WhiteSmoke
            CheckBox1.Text = "日本語"
        End If


    End Sub

    ''***************************************************************
    '文章登録（Form4 が開いていなければ開く）
    Private Sub ToolStripButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton7.Click
        ' form4_Kidou_FL decides whether Form4 is shown; when it is True nothing happens.
        If form4_Kidou_FL = False Then
            Form4.Show()
        End If
    End Sub

    '話す
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Speaks the whole text, in English or Japanese according to CheckBox1.
        If CheckBox1.Checked = True Then
            Call s_Hatusei_Eng(RichTextBox1.Text)
        Else
            Call s_Hanasu(RichTextBox1.Text)
        End If
    End Sub

    'クリア
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' Emptying the text resets all three cursor counters to keep the invariant.
        RichTextBox1.Text = ""
        myKasol = 0
        startKasol = 0
        selectKasol_long = 0
        ' The empty term lists every entry of the current category.
        Call s_Kensaku("")
    End Sub

    '区分（共通 0、全部 1、挨拶 5、名前 6、好み 7、嫌い 8）
    Private Sub RadioButton6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged, RadioButton7.CheckedChanged, RadioButton8.CheckedChanged, RadioButton9.CheckedChanged, RadioButton10.CheckedChanged, RadioButton11.CheckedChanged
        ' Updated on every event, including from the button being unchecked, before the early
        ' exit.
        kubun_motohe = RadioButton7.Checked
        ' CheckedChanged fires for both the button losing the check and the one gaining it; only
        ' the newly checked one goes on.
        If CType(sender, RadioButton).Checked = False Then Exit Sub
        Select Case True
            Case RadioButton6.Checked
                kubun_data = 0
            Case RadioButton7.Checked
                kubun_data = 1
            Case RadioButton8.Checked
                kubun_data = 5
            Case RadioButton9.Checked
                kubun_data = 6
            Case RadioButton10.Checked
                kubun_data = 7
            Case RadioButton11.Checked
                kubun_data = 8
        End Select
        '起動中（文例を読む前）は検索しない
        If kubun_start_flug = True Then
            ' Repeats the search with the current selection under the new category.
            Call s_Kensaku(RichTextBox1.SelectedText)
        End If
    End Sub

    '枠
    Private Sub RadioButton12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton12.CheckedChanged
        ' Grid lines are shown only while RadioButton12 is checked.
        ListView1.GridLines = RadioButton12.Checked
    End Sub

    '前面
    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        ' Keeps the flag in blnZenmen and applies it as the form's TopMost state.
        blnZenmen = CheckBox2.Checked
        Me.TopMost = blnZenmen
    End Sub

    '拡大（作業領域の高さいっぱい）と元に戻す
    Private Sub ToolStripButton16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton16.Click
        ' The first press stretches the form over the full height of its screen's working area;
        ' the next press calls s_mojiichi instead.
        If kakudai_flug = False Then
            Me.Top = Screen.GetWorkingArea(Me).Top
            Me.Height = Screen.GetWorkingArea(Me).Height
            kakudai_flug = True
        Else
            Call s_mojiichi()
        End If
    End Sub

End Class
