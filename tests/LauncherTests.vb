''' <summary>
''' Runs the DigiDVRLauncher program end to end. Launch registers a watcher for its main window,
''' then calls the program's own entry point, so each test's actions run inside the real message
''' loop and Launch returns once the window closes. Results are read from the saved settings, the
''' project file and DigiDVR.log, to which the DigiDVR.exe beside the tests appends each argument it
''' receives on its own line. Started therefore shows exactly what the launcher passed on. Settings
''' kept in MySettings.Default carry over from one test to the next.
''' </summary>
Public Class LauncherTests

    ''' <summary>
    ''' Both paths sit beside the test binaries, where the launcher is expected to find DigiDVR.exe.
    ''' </summary>
    ReadOnly digiDVR As String = IO.Path.Combine(Application.StartupPath, "DigiDVR.exe")
    ReadOnly digiDVRLog As String = IO.Path.Combine(Application.StartupPath, "DigiDVR.log")

    ''' <summary>Starts the launcher as its Sub Main does, lets act use the window, then closes
    ''' it if act left it open.</summary>
    Private Shared Sub Launch(act As Action(Of DigiDVRLauncher.Form1))
        ' Registered before Main is called, since Main blocks until the program ends; the Visible
        ' check waits until the window is actually shown.
        WhenOpen(Function(f) TypeOf f Is DigiDVRLauncher.Form1 AndAlso f.Visible,
                 Sub(f)
                     act(CType(f, DigiDVRLauncher.Form1))
                     ' Closing ends the message loop so Main returns; the Ok button may already
                     ' have disposed the form.
                     If Not f.IsDisposed Then f.Close()
                 End Sub)
        DigiDVRLauncher.My.MyApplication.Main({})
    End Sub

    Private Function Started() As String
        ' DigiDVR runs as a separate process and writes the log later, so this waits up to ten
        ' seconds and returns Nothing if the log never appears.
        If Not WaitFor(Function() IO.File.Exists(digiDVRLog)) Then Return Nothing
        ' Trim drops the trailing newline; a single argument leaves exactly the path.
        Return IO.File.ReadAllText(digiDVRLog).Trim()
    End Function

    <Fact>
    Public Sub Start_ShowsTheWindowWithTheSavedFolderAndID()
        ' Set before Launch so the window loads these values as it opens.
        DigiDVRLauncher.My.MySettings.Default.LastProjectFolder = "/srv/project"
        DigiDVRLauncher.My.MySettings.Default.ID = 4
        Launch(Sub(f)
                   Assert.Equal("DigiDVR Follower", f.Text)
                   Assert.NotNull(f.Icon)
                   Assert.Equal("/srv/project", f.txtProjectFolder.Text)
                   ' Value is a Decimal, hence 4D.
                   Assert.Equal(4D, f.nudID.Value)
               End Sub)
    End Sub

    <Fact>
    Public Sub Settings_AreKeptForTheNextStart()
        Dim folder As String = NewFolder()
        Launch(Sub(f)
                   f.txtProjectFolder.Text = folder
                   f.nudID.Value = 7
               End Sub)
        ' A new settings instance reads the stored values, so this proves they were saved, not
        ' just held in Default.
        Dim saved As New DigiDVRLauncher.My.MySettings
        Assert.Equal(folder, saved.LastProjectFolder)
        Assert.Equal(7D, saved.ID)
    End Sub

    <Fact>
    Public Sub Browse_OpensAtTheCurrentFolderAndShowsTheChosenOne()
        Dim current As String = NewFolder()
        Dim chosen As String = NewFolder()
        Dim openedAt As String = Nothing
        Launch(Sub(f)
                   f.txtProjectFolder.Text = current
                   WhenModal(Sub(d)
                                 ' Records where the folder browser opened, which should be the
                                 ' folder already typed in.
                                 openedAt = f.FolderBrowserDialog1.SelectedPath
                                 f.FolderBrowserDialog1.SelectedPath = chosen
                                 d.DialogResult = DialogResult.OK
                             End Sub)
                   f.Button1.PerformClick()
                   Assert.Equal(chosen, f.txtProjectFolder.Text)
               End Sub)
        Assert.Equal(current, openedAt)
        Assert.Equal(chosen, DigiDVRLauncher.My.MySettings.Default.LastProjectFolder)
    End Sub

    <Fact>
    Public Sub Run_SetsTheFollowerIDAndStartsDigiDVR()
        ' A space in the path, which DigiDVR must still get as one argument.
        Dim folder As String = IO.Directory.CreateDirectory(IO.Path.Combine(NewFolder(), "My Project")).FullName
        Dim project As String = IO.Path.Combine(folder, "Project.xml")
        ' The ModemTypeID line is indented by four spaces, while the expected result has two, so
        ' the launcher rewrites that line whole.
        IO.File.WriteAllLines(project, {"<Project>", "    <ModemTypeID>3</ModemTypeID>", "  <Name>A</Name>", "</Project>"})
        IO.File.Delete(digiDVRLog)
        Launch(Sub(f)
                   f.txtProjectFolder.Text = folder
                   f.nudID.Value = 5
                   f.btnOk.PerformClick()
                   Assert.True(f.IsDisposed)
               End Sub)
        Assert.Equal({"<Project>", "  <ModemTypeID>5</ModemTypeID>", "  <Name>A</Name>", "</Project>"}, IO.File.ReadAllLines(project))
        ' No temp.xml may be left behind in the project folder.
        Assert.False(IO.File.Exists(IO.Path.Combine(folder, "temp.xml")))
        ' The whole path, space included, arrives as one argument.
        Assert.Equal(project, Started())
    End Sub

    <Fact>
    Public Sub Run_WithoutProjectFileStillStartsDigiDVR()
        Dim folder As String = NewFolder()
        IO.File.Delete(digiDVRLog)
        Launch(Sub(f)
                   f.txtProjectFolder.Text = folder
                   f.btnOk.PerformClick()
               End Sub)
        ' With no project file present, none is created.
        Assert.Empty(IO.Directory.GetFiles(folder))
        Assert.Equal(IO.Path.Combine(folder, "Project.xml"), Started())
    End Sub

    <Fact>
    Public Sub Run_WithoutDigiDVRSaysSoAndCloses()
        Dim message As String = Nothing
        ' Moved aside to make DigiDVR.exe missing; Finally puts it back for the other tests even
        ' if an assertion fails.
        IO.File.Move(digiDVR, digiDVR & ".away")
        Try
            Launch(Sub(f)
                       f.txtProjectFolder.Text = NewFolder()
                       WhenModal(Sub(box)
                                     ' The text of the message box, which keeps it in a field.
                                     message = box.GetType().GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
                                         Select(Function(field) TryCast(field.GetValue(box), String)).FirstOrDefault(Function(s) s IsNot Nothing AndAlso s.StartsWith("DigiDVR"))
                                     box.Close()
                                 End Sub)
                       f.btnOk.PerformClick()
                       Assert.True(f.IsDisposed)
                   End Sub)
        Finally
            IO.File.Move(digiDVR & ".away", digiDVR)
        End Try
        ' Only the start of the message is fixed; the rest may vary.
        Assert.StartsWith("DigiDVR executable not found.", message)
    End Sub
End Class
