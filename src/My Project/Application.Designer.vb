Namespace My

    'The project's part of the application framework: Form1 is the main form, and the settings are
    'saved when the program closes.
    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.NPC_Editor_for_SMBX.Form1
        End Sub

        Private Sub MyApplication_Shutdown(sender As Object, e As EventArgs) Handles Me.Shutdown
            My.Settings.Save()
        End Sub
    End Class
End Namespace
