'The loading screen that Form1_Load shows; it closes itself about a second after it is shown.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class LoadingForm
    Inherits Form

    Private components As System.ComponentModel.IContainer
    Friend WithEvents Label1 As Label
    Friend WithEvents Timer1 As Timer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label1 = New Label()
        Me.Timer1 = New Timer(Me.components)
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Dock = DockStyle.Fill
        Me.Label1.Text = "Loading..."
        Me.Label1.TextAlign = Drawing.ContentAlignment.MiddleCenter
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'LoadingForm
        '
        Me.ClientSize = New Drawing.Size(240, 80)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = FormBorderStyle.None
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Text = "Loading"
        Me.ResumeLayout(False)
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Stopping first keeps a later tick from calling Close again on a form that is already
        ' closing.
        Timer1.Stop()
        Me.Close()
    End Sub
End Class
