''' <summary>
''' Drives the setup wizard and the main window's file, close, exit, guide and about commands. Walk
''' steps the wizard through the player screen, keeps the default points and sets, and then fills
''' each later screen's single entry box in turn. Answer is armed before actions that raise messages
''' or file dialogs, and Later works forms that the program opens modally. Field reads the main
''' window's private form references to reach the wizard, the scorecard and the closing form.
''' </summary>
<Collection("Program")>
Public Class ScreenTests

    ''' <summary>Walks the wizard from its first screen to Finish, giving each screen's value.</summary>
    Private Sub Walk(ByVal setup As frmSetup, ByVal ParamArray entries() As String)
        ' Leaves the first screen with its option buttons as they are.
        setup.cmdNext.PerformClick()
        setup.txtHome1.Text = "Ann"
        setup.txtHome2.Text = "Cy"
        setup.txtAway1.Text = "Bob"
        setup.txtAway2.Text = "Di"
        ' Player names go on the second screen, and the next two screens show the defaults for
        ' points and sets, kept unchanged.
        setup.cmdNext.PerformClick()
        Assert.Equal("11", setup.numCounter.Text)
        setup.cmdNext.PerformClick()
        Assert.Equal("5", setup.numCounter.Text)
        setup.cmdNext.PerformClick()
        ' Each remaining screen takes one text entry followed by Next.
        For Each entry In entries
            setup.txtEntry.Text = entry
            setup.cmdNext.PerformClick()
        Next
    End Sub

    <Fact>
    Sub WizardFinishWritesTheSetup()
        OnUi(Sub()
                 Dim main = Start()
                 main.mnuNew.PerformClick()
                 Dim setup = DirectCast(Field(main, "frmSetup"), frmSetup)
                 ' Option B is the default, written out below as Doubles.
                 Assert.True(setup.radB.Checked)
                 Dim file = Temp("new.tbts")
                 Dim seen = Answer(file, "No")
                 ' Five entries (date, start time, two competition fields and court) leave the
                 ' wizard on its last screen, where Next reads Finish.
                 Walk(setup, "15/12/2026", "19:30", "League", "Final", "2")
                 Assert.Equal("Finish", setup.cmdNext.Text)
                 ' Back keeps what was typed: the court entry shows again and the button returns
                 ' to Next.
                 setup.cmdBack.PerformClick()
                 Assert.Equal("Next >", setup.cmdNext.Text)
                 Assert.Equal("2", setup.txtEntry.Text)
                 setup.cmdNext.PerformClick()
                 setup.txtEntry.Text = "Carl"
                 setup.cmdNext.PerformClick()
                 ' Finish asks for a file name, saves, and offers to begin the match; No declines
                 ' starting play.
                 Assert.Equal({"file", "File Saved" & vbCrLf & "Begin Match?"}, seen)
                 Dim written = IO.File.ReadAllText(file)
                 ' The header is built line by line from the wizard entries and ends with the
                 ' heading for key scores.
                 Assert.Contains("<Header>Competition: League, Final" & vbCrLf & "Date: 15/12/2026, Start Time: 19:30" & vbCrLf &
                                 "Played on Court: 2" & vbCrLf & "Umpire: Carl" & vbCrLf & vbCrLf & "KEY MATCH SCORES" & vbCrLf & vbCrLf & "</Header>", written)
                 ' Values left untouched are written with their defaults: 11 points, 5 sets, home
                 ' serving and a zero clock.
                 For Each element In {"<Home2>Cy</Home2>", "<Format>Doubles</Format>", "<Points>11</Points>", "<Sets>5</Sets>", "<Server>H</Server>", "<Time>00:00:00</Time>"}
                     Assert.Contains(element, written)
                 Next
             End Sub)
    End Sub

    <Fact>
    Sub BeginMatchOpensAScorecardReadyToScore()
        OnUi(Sub()
                 Dim main = Start()
                 main.mnuNew.PerformClick()
                 ' Replies in order: the save path, Yes to begin the match, and OK to the standby
                 ' message the scorecard raises on opening.
                 Dim seen = Answer(Temp("begin.tbts"), "Yes", "OK")
                 Dim enabled As String = Nothing, score As String = Nothing
                 ' Beginning a match opens a second main window modally, so the test works it from
                 ' Later and closes it to let Walk return.
                 Later(Function() Application.OpenForms.OfType(Of frmOpen).Count() = 2,
                       Sub()
                           Dim child = Application.OpenForms.OfType(Of frmOpen).Last()
                           Dim match = DirectCast(Field(child, "frmMatch"), frmMatch)
                           enabled = match.Enabled & " " & child.mnuEdit.Enabled
                           Tap(match.picHomeGame)
                           score = match.txtHomeGame.Text
                           child.Close()
                       End Sub)
                 Walk(DirectCast(Field(main, "frmSetup"), frmSetup), "", "", "", "", "", "")
                 Assert.Equal({"file", "File Saved" & vbCrLf & "Begin Match?", "Power: Standby Off"}, seen)
                 Assert.Equal("True True", enabled)
                 Assert.Equal("1", score)
             End Sub)
    End Sub

    <Fact>
    Sub OpenSetupFillsTheWizardAndSaveWritesTheChange()
        OnUi(Sub()
                 Dim main = Start()
                 Dim file = Temp("setup.tbts", True)
                 Dim seen = Answer(file, "OK")
                 main.mnuOpenSetup.PerformClick()
                 Dim setup = DirectCast(Field(main, "frmSetup"), frmSetup)
                 ' The sample match sets option A, and opening it fills the wizard's controls.
                 Assert.True(setup.radA.Checked)
                 setup.cmdNext.PerformClick()
                 Assert.Equal("Ann", setup.txtHome1.Text)
                 setup.txtAway1.Text = "Bill"
                 main.mnuSave.PerformClick()
                 Assert.Equal({"file", "File Saved"}, seen)
                 Assert.Contains("<Away1>Bill</Away1>", IO.File.ReadAllText(file))
             End Sub)
    End Sub

    <Fact>
    Sub OpenMatchFillsTheScorecard()
        OnUi(Sub()
                 Dim match = OpenMatch(Start(), Temp("open.tbts", True))
                 Assert.Equal("Ann", match.txtHome1.Text)
                 Assert.Equal("Bob", match.txtAway1.Text)
                 ' The sample is set up so the second player boxes stay hidden and home has
                 ' service.
                 Assert.False(match.txtHome2.Visible)
                 Assert.True(match.chkHome.Checked)
                 Assert.Equal("No", match.txtSave.Text)
             End Sub)
    End Sub

    <Fact>
    Sub FileThatIsNotValidIsRefused()
        OnUi(Sub()
                 Dim main = Start()
                 Dim file = Temp("junk.tbts")
                 ' Plain text rather than the match file's XML, so both open commands refuse it.
                 IO.File.WriteAllText(file, "junk")
                 Dim seen = Answer(file, "OK")
                 main.mnuOpenSetup.PerformClick()
                 Assert.Equal({"file", "File not valid"}, seen)
                 ' After a refused file, Save stays disabled because nothing is open.
                 Assert.False(main.mnuSave.Enabled)
                 seen = Answer(file, "OK")
                 main.mnuOpenMatch.PerformClick()
                 Assert.Equal({"file", "File not valid"}, seen)
                 Assert.False(main.mnuSave.Enabled)
             End Sub)
    End Sub

    <Fact>
    Sub CloseAsksToSaveAndCancelKeepsTheMatchOpen()
        OnUi(Sub()
                 Dim main = Start()
                 Dim match = OpenMatch(main, Temp("close.tbts", True))
                 ' Two points mark the match unsaved, which makes closing ask about saving.
                 Tap(match.picHomeGame)
                 Tap(match.picHomeGame)
                 Dim seen = Answer("Yes", "Cancel")
                 main.mnuClose.PerformClick()
                 ' Cancel at the save question abandons the close: the menu stays enabled and no
                 ' closing form is created.
                 Assert.Equal({"Close Match?", "Save Changes?"}, seen)
                 Assert.True(main.mnuClose.Enabled)
                 Assert.Null(Field(main, "frmClose"))
                 seen = Answer("Yes", "No")
                 main.mnuClose.PerformClick()
                 Dim closing = DirectCast(Field(main, "frmClose"), frmClose)
                 ' The closing form's label reaches its final text only later, so Pump waits for
                 ' it.
                 Pump(Function() closing.lblClosing.Text = "Match Closed")
                 Assert.Equal({"Close Match?", "Save Changes?"}, seen)
                 Assert.False(main.mnuClose.Enabled)
                 Assert.True(main.mnuNew.Enabled AndAlso main.mnuOpen.Enabled)
             End Sub)
    End Sub

    <Fact>
    Sub SavingABackupAsksForATbtsName()
        OnUi(Sub()
                 Dim main = Start()
                 Dim backup = Temp("backup.ttbk", True)
                 Dim file = Temp("saved.tbts")
                 Dim match = OpenMatch(main, backup)
                 Tap(match.picHomeGame)
                 Tap(match.picHomeGame)
                 ' Replies: Yes to close, Yes to save, then a path, because saving a backup brings
                 ' up a file dialog for a new name instead of writing the backup itself.
                 Dim seen = Answer("Yes", "Yes", file, "OK")
                 main.mnuClose.PerformClick()
                 Assert.Equal({"Close Match?", "Save Changes?", "file", "File Saved"}, seen)
                 ' The points scored on the backup reach the newly named file.
                 Assert.Contains("<HomeGame>2</HomeGame>", IO.File.ReadAllText(file))
             End Sub)
    End Sub

    <Fact>
    Sub ExitAsksToSaveThenEndsTheProgram()
        OnUi(Sub()
                 Dim main = Start()
                 Dim match = OpenMatch(main, Temp("exit.tbts", True))
                 Tap(match.picHomeGame)
                 Tap(match.picHomeGame)
                 Dim seen = Answer("Yes", "No")
                 main.mnuExit.PerformClick()
                 Assert.Equal({"Exit Table Tennis Scorecard?", "Save Changes?"}, seen)
                 Assert.Equal("Closing Application", DirectCast(Field(main, "frmClose"), frmClose).lblClosing.Text)
                 Pump(Function() Not main.Visible)
             End Sub)
    End Sub

    <Fact>
    Sub GuidePlaysPausesStepsBackAndCloses()
        OnUi(Sub()
                 Dim main = Start()
                 Dim steps As New List(Of String)
                 Dim guide As frmGuide = Nothing
                 ' frmGuide opens modally from the menu, so its steps are read from Later while it
                 ' runs.
                 Later(Function() Application.OpenForms.OfType(Of frmGuide).Any(),
                       Sub()
                           guide = Application.OpenForms.OfType(Of frmGuide).Single()
                           steps.Add(guide.lblGuide.Text)
                           ' Waits for the guide's own timer to move on to the next step.
                           Later(Function() guide.lblGuide.Text <> steps(0),
                                 Sub()
                                     steps.Add(guide.lblGuide.Text)
                                     Tap(guide.picPause)
                                     ' Back after Pause returns to the first step and keeps
                                     ' playback paused; Play then restarts the timer.
                                     Tap(guide.picBack)
                                     steps.Add(guide.lblGuide.Text & If(guide.Timer1.Enabled, " playing", " paused"))
                                     Tap(guide.picPlay)
                                     steps.Add(If(guide.Timer1.Enabled, "playing", "paused"))
                                     Tap(guide.picClose)
                                 End Sub)
                       End Sub)
                 main.mnuGuide.PerformClick()
                 Assert.Equal({"Start Time: Starts the Match Timer", "Stop Time: Stops the Match Time",
                               "Start Time: Starts the Match Time paused", "playing"}, steps)
                 ' The guide advances one step every 3000 ms.
                 Assert.Equal(3000, guide.Timer1.Interval)
                 ' Closing may hide the form rather than dispose of it, so either state passes.
                 Assert.True(guide.IsDisposed OrElse Not guide.Visible)
             End Sub)
    End Sub

    <Fact>
    Sub AboutShowsTheProductAndCloses()
        OnUi(Sub()
                 Dim main = Start()
                 Dim shown As String = Nothing
                 ' frmAbout also opens modally, so its labels are read and the form is closed from
                 ' Later.
                 Later(Function() Application.OpenForms.OfType(Of frmAbout).Any(),
                       Sub()
                           Dim about = Application.OpenForms.OfType(Of frmAbout).Single()
                           shown = about.lblProduct.Text & ", " & about.lblVersion.Text & ", " & about.lblEmail.Text
                           Tap(about.picClose)
                       End Sub)
                 main.mnuAbout.PerformClick()
                 Assert.Equal("Table Tennis Scorecard, Version 1.2 (24/05/06), support@vendor.example", shown)
                 Assert.Empty(Application.OpenForms.OfType(Of frmAbout))
             End Sub)
    End Sub

End Class
