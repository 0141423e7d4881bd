''' <summary>
''' 発声速度の設定画面。Form1_Load が TrackBar2 に Speed_N を入れる。
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class Form3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds values from 50 to 300 only, starting at 100.
    ''' </summary>
    Friend WithEvents TrackBar2 As System.Windows.Forms.TrackBar

    Private Sub InitializeComponent()
        Me.TrackBar2 = New System.Windows.Forms.TrackBar()
        Me.TrackBar2.Minimum = 50
        Me.TrackBar2.Maximum = 300
        Me.TrackBar2.Value = 100
        Me.TrackBar2.Location = New System.Drawing.Point(10, 10)
        Me.TrackBar2.Size = New System.Drawing.Size(260, 45)
        Me.ClientSize = New System.Drawing.Size(280, 60)
        Me.Controls.Add(Me.TrackBar2)
        Me.Text = "速度"
    End Sub
End Class
