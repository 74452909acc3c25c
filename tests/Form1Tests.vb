'Tests of the program's jobs, through Form1 and the application framework as the program joins them.
Public Class Form1Tests
    ''' <summary>
    ''' A stub NPC directory beside the test binaries; the load test expects exactly the gifs npc-1
    ''' to npc-3 in it.
    ''' </summary>
    Private Shared ReadOnly StubNpc As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "npc")
    ''' <summary>
    ''' Every load below expects this text as its first message, whatever NPCDIR holds.
    ''' </summary>
    Private Const NoDefault = "I couldn't find your NPC Directory. Try Browsing for it manually."

    'Runs action while a timer answers each message box, as a user would, and returns their texts.
    'LoadingForm must close itself; one still open after five seconds is closed and reported.
    Private Shared Function Answering(action As Action) As List(Of String)
        ' ticks counts the closer's firings; at 100 ms each, more than 50 means over five seconds.
        Dim texts As New List(Of String), ticks = 0
        Using closer As New Timer With {.Interval = 100}
            AddHandler closer.Tick,
                Sub()
                    ticks += 1
                    ' OpenForms is copied first because closing a form inside the loop would
                    ' change the collection being enumerated.
                    For Each open In Application.OpenForms.Cast(Of Form).ToList()
                        ' A form counts as a message box when its type has a non-public instance
                        ' field named msgbox_text, and that field's value is the text recorded.
                        Dim message = open.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                        If message IsNot Nothing Then
                            texts.Add(message.GetValue(open)) : open.Close()
                        ElseIf TypeOf open Is LoadingForm AndAlso ticks > 50 Then
                            texts.Add("LoadingForm stayed open") : open.Close()
                        End If
                    Next
                End Sub
            ' Starting before action matters, because WinForms timers tick only while a message
            ' loop runs, so the closer fires inside the modal loops that action's boxes enter.
            closer.Start()
            action()
        End Using
        ' Texts come back in the order the boxes were closed.
        Return texts
    End Function

    ''' <summary>
    ''' Settings are written before Form1 is built and shown; form.Tag carries the message texts
    ''' seen while showing it.
    ''' </summary>
    Private Shared Function LoadForm1(npcdir As String, Optional savdir As String = "", Optional intro As Boolean = False) As Form1
        NPC_Editor_for_SMBX.My.Settings.NPCDIR = npcdir
        NPC_Editor_for_SMBX.My.Settings.SAVDIR = savdir
        NPC_Editor_for_SMBX.My.Settings.intro = intro
        Dim form As New Form1
        form.Tag = Answering(AddressOf form.Show)
        Return form
    End Function

    <Fact>
    Public Sub StartOpensForm1AsMainWindow()
        ' Run returns only after the main form closes, so the watcher closes the visible Form1
        ' once it is the only open form, after the loading screen and any boxes are gone.
        Dim opened As Form1 = Nothing
        Using watcher As New Timer With {.Interval = 100}
            AddHandler watcher.Tick,
                Sub()
                    opened = Application.OpenForms.OfType(Of Form1).FirstOrDefault(Function(f) f.Visible)
                    If opened IsNot Nothing AndAlso Application.OpenForms.Count = 1 Then opened.Close()
                End Sub
            watcher.Start()
            Answering(Sub() Call New NPC_Editor_for_SMBX.My.MyApplication().Run({}))
        End Using
        Assert.NotNull(opened)
    End Sub

    <Fact>
    Public Sub LoadingScreenClosesByItself()
        ' An empty list means no box appeared and the loading screen closed without being forced.
        Assert.Empty(Answering(Sub() Call New LoadingForm().ShowDialog()))
    End Sub

    <Fact>
    Public Sub LoadListsTheGifsOfNpcdir()
        Using form = LoadForm1(StubNpc)
            Assert.Equal({NoDefault}, form.Tag)
            ' The items are FileInfo objects, and they are sorted here because the listing order
            ' is not assumed.
            Assert.Equal({"npc-1.gif", "npc-2.gif", "npc-3.gif"}, form.ListBox1.Items.Cast(Of IO.FileInfo).Select(Function(f) f.Name).OrderBy(Function(n) n))
            Assert.Equal(0, form.ListBox1.SelectedIndex)
            Assert.Equal(IO.Path.GetFileNameWithoutExtension(form.ListBox1.SelectedItem.ToString), form.Label15.Text)
            Assert.Equal("Other", form.ComboBox1.SelectedItem)
        End Using
    End Sub

    <Fact>
    Public Sub LoadAsksToReconfigureAnEmptyMissingOrGiflessNpcdir()
        ' The empty setting, a folder that does not exist, and the base directory, which exists
        ' but holds no gifs.
        For Each npcdir In {"", StubNpc & "/missing", AppDomain.CurrentDomain.BaseDirectory}
            Using form = LoadForm1(npcdir)
                Assert.Equal({NoDefault, "I could not find the NPC Directory you have saved. Go into settings and reconfigure."}, form.Tag)
                Assert.True(form.Visible)
                Assert.Empty(form.ListBox1.Items)
            End Using
        Next
    End Sub

    <Fact>
    Public Sub SaveDialogStartsInSavdirElseNpcdir()
        Using form = LoadForm1(StubNpc, "/saves")
            Assert.Equal("/saves", form.SaveFileDialog1.InitialDirectory)
        End Using
        Using form = LoadForm1(StubNpc)
            Assert.Equal(StubNpc, form.SaveFileDialog1.InitialDirectory)
        End Using
    End Sub

    <Fact>
    Public Sub IntroPlaysOneOfItsSoundsWhileLoading()
        Using form = LoadForm1(StubNpc, intro:=True)
            Assert.Equal({NoDefault}, form.Tag)
        End Using
        ' Both intro sound resources must be readable, and each must begin with the letter R.
        Assert.Equal(AscW("R"), NPC_Editor_for_SMBX.My.Resources.rocknroll.ReadByte())
        Assert.Equal(AscW("R"), NPC_Editor_for_SMBX.My.Resources.letsgo.ReadByte())
    End Sub

    <Fact>
    Public Sub SliderShowsItsLevelAndTheBonusPictureFrom10To13()
        Using form = LoadForm1(StubNpc)
            ' Levels 3, 12 and 0 fall below the 10 cutoff, above it, and below it again, so the
            ' picture must show and then hide.
            For Each level In {3, 12, 0}
                form.TrackBar1.Value = level
                ' Setting Value raises ValueChanged but not Scroll, so OnScroll is invoked by
                ' reflection to run the Scroll handlers as a drag would.
                GetType(TrackBar).GetMethod("OnScroll", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form.TrackBar1, {EventArgs.Empty})
                Assert.Equal(level.ToString, form.Label3.Text)
                Assert.Equal(level >= 10, form.PictureBox4.Visible)
            Next
        End Using
    End Sub
End Class
