Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Threading

''' <summary>
''' Runs the program's forms on one thread of their own, as the program does, and answers the
''' modal message boxes they show, recording each text.
''' </summary>
Friend Module UI
    Private ReadOnly work As New BlockingCollection(Of Action)
    Private ReadOnly uiThread As Thread = StartThread()
    ''' <summary>The button the next message boxes are answered with.</summary>
    Public Answer As DialogResult = DialogResult.OK
    ''' <summary>The texts of the message boxes answered so far.</summary>
    Public ReadOnly Messages As New List(Of String)

    Private Function StartThread() As Thread
        Dim t As New Thread(Sub()
                                Dim closer As New System.Windows.Forms.Timer With {.Interval = 100}
                                AddHandler closer.Tick, AddressOf AnswerMessageBoxes
                                closer.Start()
                                For Each a In work.GetConsumingEnumerable()
                                    a()
                                Next
                            End Sub)
        t.IsBackground = True
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() Run(AddressOf DisposeMainForm)
        Return t
    End Function

    Private Sub AnswerMessageBoxes(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType().Name = "MessageBoxForm" Then
                Messages.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f)))
                f.DialogResult = Answer
            End If
        Next
    End Sub

    ''' <summary>Runs action on the forms' thread and waits for it, handing on what it throws.</summary>
    Public Sub Run(action As Action)
        Dim failure As Exception = Nothing
        Dim done As New ManualResetEventSlim()
        work.Add(Sub()
                     Try
                         action()
                         Application.DoEvents()
                     Catch ex As Exception
                         failure = ex
                     End Try
                     done.Set()
                 End Sub)
        If Not done.Wait(60000) Then Throw New TimeoutException("the forms' thread did not answer")
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>Runs action like Run and returns the lines the program wrote to stderr meanwhile.</summary>
    Public Function StderrOf(action As Action) As String()
        Dim said As New IO.StringWriter()
        Dim stderr = Console.Error
        Console.SetError(said)
        Try
            Run(action)
        Finally
            Console.SetError(stderr)
        End Try
        Return said.ToString().Split({Environment.NewLine}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    ''' <summary>The program's main window (My.Forms' Form1), started as the program starts it.</summary>
    Public Function MainForm() As Form1
        Dim f As Form1 = Global.talking.My.MyProject.Forms.Form1
        If Not f.Visible Then
            f.Show()
            Raise(f.PictureBox1, "MouseUp", 1, 1)   '最初のタッチでキーボードが動き出す
        End If
        Return f
    End Function

    ''' <summary>Closes the main window as the user does.</summary>
    Public Sub CloseMainForm()
        Dim f = MainForm()
        f.Close()
        'Mono leaves the tool strip's combo box to a finalizer, which fails off the forms' thread
        f.ToolStripComboBox1.Dispose()
    End Sub

    Private Sub DisposeMainForm()
        Dim f As Form1 = Global.talking.My.MyProject.Forms.Form1
        f.Dispose()
        f.ToolStripComboBox1.Dispose()
    End Sub

    ''' <summary>Raises a control's event as the user's action would (OnMouseDown, OnClick, ...).</summary>
    Public Sub Raise(c As Control, name As String, Optional x As Integer = 0, Optional y As Integer = 0, Optional button As MouseButtons = MouseButtons.Left)
        Dim m = GetType(Control).GetMethod("On" & name, BindingFlags.Instance Or BindingFlags.NonPublic)
        Dim e As EventArgs = If(name.StartsWith("Mouse"), New MouseEventArgs(button, 1, x, y, 0), EventArgs.Empty)
        m.Invoke(c, {e})
    End Sub

    ''' <summary>A press at (x, y) on the keyboard, a slide to (x2, y2) and a release there.</summary>
    Public Sub Tap(x As Integer, y As Integer, x2 As Integer, y2 As Integer)
        Dim pb = MainForm().PictureBox1
        Raise(pb, "MouseMove", x, y)
        Raise(pb, "MouseDown", x, y)
        Raise(pb, "MouseMove", x2, y2)
        Raise(pb, "MouseUp", x2, y2)
        Raise(pb, "MouseClick", x2, y2)
    End Sub

    ''' <summary>Empties the text box and clicks into it, so that a new search term starts.</summary>
    Public Sub ClearText()
        Dim f = MainForm()
        f.RichTextBox1.Text = ""
        Raise(f.RichTextBox1, "Click")
    End Sub

    ''' <summary>Clicks a category, even when it already looks chosen (Form4 may have changed kubun_data).</summary>
    Public Sub Choose(rb As RadioButton)
        rb.Checked = False
        rb.Checked = True
    End Sub

    ''' <summary>The Japanese texts of the phrases of category k.</summary>
    Public Function Phrases(k As String) As List(Of String)
        Dim b = MainForm().strBunrei
        Return Enumerable.Range(0, b.GetLength(1)).Where(Function(i) b(1, i) = k).Select(Function(i) b(0, i)).ToList()
    End Function

    ''' <summary>The Japanese texts (column 1) that the phrase list shows.</summary>
    Public Function Listed() As List(Of String)
        Return MainForm().ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text).ToList()
    End Function
End Module
