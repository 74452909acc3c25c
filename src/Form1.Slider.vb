' Plays a sound picked by the track bar's position each time the user scrolls it, and echoes the
' position in Label3. Positions 1 to 9 each play their own stomp resource, while 10 to 13 play the
' 1-up sound and show PictureBox4. Any other position hides that picture. Sounds play in
' background mode, so the call returns at once without blocking the form.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents TrackBar1 As System.Windows.Forms.TrackBar
    Friend WithEvents Label3 As System.Windows.Forms.Label

    Private Sub TrackBar1_Scroll(sender As System.Object, e As System.EventArgs) Handles TrackBar1.Scroll
        ' The integer is converted to text implicitly, so position 7 shows "7".
        Label3.Text = TrackBar1.Value
        ' Only 1 through 9 pick a stomp sound here, and 0 or anything above 9 falls through
        ' silently.
        If TrackBar1.Value = 1 Then
            My.Computer.Audio.Play(My.Resources.smw_stomp1, AudioPlayMode.Background)
        ElseIf TrackBar1.Value = 2 Then
            My.Computer.Audio.Play(My.Resources.smw_stomp2, AudioPlayMode.Background)
        ElseIf TrackBar1.Value = 3 Then
            My.Computer.Audio.Play(My.Resources.smw_stomp3, AudioPlayMode.Background)
        ElseIf TrackBar1.Value = 4 Then
            My.Computer.Audio.Play(My.Resources.smw_stomp4, AudioPlayMode.Background)
        ElseIf TrackBar1.Value = 5 Then
            My.Computer.Audio.Play(My.Resources.smw_stomp5, AudioPlayMode.Background)
        ElseIf TrackBar1.Value = 6 Then
            My.Computer.Audio.Play(My.Resources.smw_stomp6, AudioPlayMode.Background)
        ElseIf TrackBar1.Value = 7 Then
            My.Computer.Audio.Play(My.Resources.smw_stomp7, AudioPlayMode.Background)
        ElseIf TrackBar1.Value = 8 Then
            My.Computer.Audio.Play(My.Resources.smw_stomp8, AudioPlayMode.Background)
        ElseIf TrackBar1.Value = 9 Then
            My.Computer.Audio.Play(My.Resources.smw_stomp9, AudioPlayMode.Background)
        End If

        ' This check is separate from the chain above, so 12 plays the 1-up sound and shows the
        ' picture, while 9 hides it.
        If TrackBar1.Value = 10 Or TrackBar1.Value = 11 Or TrackBar1.Value = 12 Or TrackBar1.Value = 13 Then
            My.Computer.Audio.Play(My.Resources.smw_1_up, AudioPlayMode.Background)
            PictureBox4.Visible = True
        Else
            ' Hiding on every other value keeps the picture visible only while the slider stays
            ' within 10 to 13.
            PictureBox4.Visible = False
        End If


    End Sub

End Class
