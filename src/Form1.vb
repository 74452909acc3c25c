' Prepares the main form when it loads. It first shows a loading dialog, then picks a default NPC
' graphics folder if none is saved, and optionally plays a random intro sound. Next it fills
' ListBox1 with the folder's .gif files, selects the first one and shows its name in Label15.
' Last, it points the save dialog at a starting folder. The steps share the NPCDIR and SAVDIR
' settings, so the folder resolved here is the one listed and the fallback for saving.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Designer-created controls; WithEvents lets Handles clauses on this class bind their events.
    ''' </summary>
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox24 As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents GroupBox23 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox14 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox15 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox16 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox17 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox18 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox19 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox20 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox21 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox22 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox23 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox24 As System.Windows.Forms.TextBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents GroupBox25 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TextBox27 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Timer2 As System.Windows.Forms.Timer

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim loadingscreen As New LoadingForm
        ' ShowDialog blocks until the loading form closes, so all the setup below runs only after
        ' it is dismissed.
        loadingscreen.ShowDialog()
        If My.Computer.FileSystem.DirectoryExists("C:\Program Files (x86)\SMBX\graphics\npc") Then
            ' The default is filled in only when no directory is saved, so a folder the user chose
            ' earlier is kept.
            If My.Settings.NPCDIR = Nothing Then My.Settings.NPCDIR = "C:\Program Files (x86)\SMBX\graphics\npc"

        Else
            ' The check looks only at the default folder, so this message appears even when a
            ' saved directory is already set.
            MsgBox("I couldn't find your NPC Directory. Try Browsing for it manually.")
        End If
        ' Selects the list entry equal to "Other" when the combo box holds such an item.
        ComboBox1.SelectedItem = "Other"

        If My.Settings.intro = True Then
            Dim rnd As New Random
            ' The upper bound of Random.Next is exclusive, so result is 1 or 2 and each value
            ' picks one of the two sounds.
            Dim result As Integer = rnd.Next(1, 3)
            If result = 1 Then
                ' Background mode returns at once, so loading carries on while the sound plays.
                My.Computer.Audio.Play(My.Resources.rocknroll, AudioPlayMode.Background)
            ElseIf result = 2 Then
                My.Computer.Audio.Play(My.Resources.letsgo, AudioPlayMode.Background)
            End If
        End If

        Try
            ' Clearing first keeps the list from holding stale entries if it already has items.
            Me.ListBox1.Items.Clear()
            Dim directory As New System.IO.DirectoryInfo(My.Settings.NPCDIR)
            Dim fileArray As System.IO.FileInfo() = directory.GetFiles("*.gif")
            Dim file As System.IO.FileInfo
            For Each file In fileArray

                ' Items are FileInfo objects, so code reading SelectedItem gets a FileInfo and the
                ' shown text comes from its ToString.
                Me.ListBox1.Items.Add(file)

            Next
            ' With no .gif files this throws, as does a Nothing path in DirectoryInfo, so an empty
            ' or unset folder ends in the same message as a missing one.
            Me.ListBox1.SelectedIndex = 0
            ' Only the last path segment minus its extension survives, so a file npc-1.gif shows
            ' as npc-1.
            Label15.Text = System.IO.Path.GetFileNameWithoutExtension(My.Settings.NPCDIR + "\" + Me.ListBox1.SelectedItem.ToString)

        Catch ex As Exception
            MsgBox("I could not find the NPC Directory you have saved. Go into settings and reconfigure.")
        End Try
        ' Runs even after the Catch, so the save dialog starts in the saved save folder, or falls
        ' back to the NPC folder when none is set.
        If My.Settings.SAVDIR = Nothing Then
            SaveFileDialog1.InitialDirectory = My.Settings.NPCDIR
        Else
            SaveFileDialog1.InitialDirectory = My.Settings.SAVDIR
        End If

    End Sub
End Class
