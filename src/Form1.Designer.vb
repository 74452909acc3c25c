<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ListBox1 = New ListBox()
        Me.ComboBox1 = New ComboBox()
        Me.Label15 = New Label()
        Me.SaveFileDialog1 = New SaveFileDialog()
        Me.TrackBar1 = New TrackBar()
        Me.Label3 = New Label()
        Me.PictureBox4 = New PictureBox()
        Me.SuspendLayout()
        '
        'ListBox1
        '
        Me.ListBox1.Location = New Drawing.Point(12, 12)
        Me.ListBox1.Size = New Drawing.Size(180, 264)
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = ComboBoxStyle.DropDownList
        Me.ComboBox1.Items.AddRange(New Object() {"Other"})
        Me.ComboBox1.Location = New Drawing.Point(204, 12)
        Me.ComboBox1.Size = New Drawing.Size(160, 21)
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New Drawing.Point(204, 44)
        '
        'TrackBar1
        '
        Me.TrackBar1.Location = New Drawing.Point(204, 72)
        Me.TrackBar1.Maximum = 13
        Me.TrackBar1.Size = New Drawing.Size(160, 45)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New Drawing.Point(370, 76)
        Me.Label3.Text = "0"
        '
        'PictureBox4
        '
        Me.PictureBox4.BorderStyle = BorderStyle.FixedSingle
        Me.PictureBox4.Location = New Drawing.Point(204, 124)
        Me.PictureBox4.Size = New Drawing.Size(32, 32)
        Me.PictureBox4.Visible = False
        '
        'Form1
        '
        Me.ClientSize = New Drawing.Size(400, 290)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.TrackBar1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.PictureBox4)
        Me.Text = "NPC Editor"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents ListBox1 As ListBox
End Class
