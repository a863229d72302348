''' <summary>
''' Plays scoring, service, clock, report, undo, save and export on the scorecard, each test opening
''' a fresh copy of the sample match through OpenMatch. Answer is armed ahead of any action that
''' raises a modal message or file dialog, since that call does not return until the dialog closes.
''' Later works a program form that opens modally, and Pump waits on timer-driven results.
''' </summary>
<Collection("Program")>
Public Class MatchTests

    ''' <summary>Taps the home (H) or away (A) point picture once for each letter.</summary>
    Private Sub Score(ByVal match As frmMatch, ByVal points As String)
        ' Each character is one point: 'H' taps the home picture and any other character taps the
        ' away picture.
        For Each side In points
            Tap(If(side = "H"c, match.picHomeGame, match.picAwayGame))
        Next
    End Sub

    ''' <summary>
    ''' Alternates the sides, so each side gains the given number of points; Rally(2) is "HAHA",
    ''' taking 0-0 to 2-2.
    ''' </summary>
    Private Function Rally(ByVal points As Integer) As String
        Return String.Concat(Enumerable.Repeat("HA", points))
    End Function

    <Fact>
    Sub ElevenNineWinsTheGameAndServiceChangesEverySecondPoint()
        OnUi(Sub()
                 Dim match = OpenMatch(Start(), Temp("game.tbts", True))
                 Dim servers As String = ""
                 For Each side In "HAHA"
                     Score(match, side)
                     servers &= If(match.chkHome.Checked, "H", "") & If(match.chkAway.Checked, "A", "")
                 Next
                 ' After points 1 to 4 the servers are home, away, away, home, so service passes
                 ' after every second point played.
                 Assert.Equal("HAAH", servers)
                 ' From 2-2, Rally(7) makes it 9-9, and two home points end the game at 11-9 with
                 ' a two-point lead.
                 Score(match, Rally(7) & "HH")
                 Assert.Equal("1", match.txtHomeMatch.Text)
                 Assert.Equal("000", match.txtHomeGame.Text & match.txtAwayGame.Text & match.txtAwayMatch.Text)
                 Assert.Equal("1': Game 1 won by Ann, 11-9" & vbCrLf, match.txtNote.Text)
             End Sub)
    End Sub

    <Fact>
    Sub ElevenTenGoesOnWithServiceEveryPointUntilTwelveTen()
        OnUi(Sub()
                 Dim match = OpenMatch(Start(), Temp("deuce.tbts", True))
                 ' Rally(10) reaches 10-10 after 20 points, which is ten changes of service, so
                 ' home serves again.
                 Score(match, Rally(10))
                 Assert.True(match.chkHome.Checked)
                 Score(match, "H")
                 ' At 11-10 the lead is one point, so the game goes on and no game is counted.
                 Assert.Equal("11-10 0", match.txtHomeGame.Text & "-" & match.txtAwayGame.Text & " " & match.txtHomeMatch.Text)
                 ' From 10-10 on, service passes after every single point.
                 Assert.True(match.chkAway.Checked)
                 Score(match, "H")
                 Assert.Equal("1", match.txtHomeMatch.Text)
                 Assert.EndsWith("won by Ann, 12-10" & vbCrLf, match.txtNote.Text)
             End Sub)
    End Sub

    <Fact>
    Sub SidePastHalfOfTheSetsWinsTheMatch()
        OnUi(Sub()
                 Dim match = OpenMatch(Start(), Temp("win.tbts", True))
                 ' Armed before scoring because the match result appears as a modal message.
                 Dim seen = Answer("OK")
                 Dim game = New String("A"c, 11)
                 Score(match, game & game)
                 Assert.Empty(seen)
                 Score(match, game)
                 ' The message gives the match score and then every game score in order.
                 Assert.Equal({"Game and Match" & vbCrLf & vbCrLf & "Bob" & vbCrLf & "0 - 3 (0-11, 0-11, 0-11)"}, seen)
                 Assert.EndsWith("1': Game 3 won by Bob, 0-11" & vbCrLf & "1': Match won by Bob, 0-3" & vbCrLf, match.txtNote.Text)
             End Sub)
    End Sub

    <Fact>
    Sub ServiceBoxMovesTheServerAndMarksTheMatchUnsaved()
        OnUi(Sub()
                 Dim main = Start()
                 Dim file = Temp("service.tbts", True)
                 Dim match = OpenMatch(main, file)
                 ' Tapping the home box and then the away box hands service to away, which the
                 ' save below writes as A.
                 Tap(match.chkHome)
                 Tap(match.chkAway)
                 ' Any change marks the match unsaved and starts the autosave timer.
                 Assert.Equal("Yes", match.txtSave.Text)
                 Assert.True(match.SaveTimer.Enabled)
                 main.mnuSave.PerformClick()
                 Assert.Contains("<Server>A</Server>", IO.File.ReadAllText(file))
             End Sub)
    End Sub

    <Fact>
    Sub ClockRunsStopsAndResets()
        OnUi(Sub()
                 Dim match = OpenMatch(Start(), Temp("clock.tbts", True))
                 ' One second short of the hour, so the clock must carry both seconds and minutes
                 ' into hours.
                 match.txtTime.Text = "00:59:59"
                 Tap(match.picStartTime)
                 Pump(Function() match.txtTime.Text = "01:00:00")
                 Tap(match.picStartTimer)
                 Pump(Function() match.txtTimer.Text = "00:00:01")
                 ' Stop Time halts both clocks: 1.5 seconds later neither text has moved.
                 Tap(match.picStopTime)
                 Dim stopped = match.txtTime.Text & " " & match.txtTimer.Text
                 Dim later = DateTime.Now.AddSeconds(1.5)
                 Pump(Function() DateTime.Now > later)
                 Assert.Equal(stopped, match.txtTime.Text & " " & match.txtTimer.Text)
                 Dim seen = Answer("Yes")
                 Tap(match.picResetTime)
                 Assert.Equal({"Reset Time?"}, seen)
                 Assert.Equal("00:00:00", match.txtTime.Text)
             End Sub)
    End Sub

    <Fact>
    Sub BadTimeStopsTheClocks()
        OnUi(Sub()
                 Dim match = OpenMatch(Start(), Temp("badtime.tbts", True))
                 ' The bad digits can't be read as a time, so starting the clock raises the format
                 ' message; Pump waits until it has been seen.
                 Dim seen = Answer("OK")
                 match.txtTime.Text = "00:0x:xx"
                 Tap(match.picStartTime)
                 Pump(Function() seen.Count = 1)
                 Assert.Equal("Time Format Error", seen(0))
                 Assert.True(match.txtTime.Enabled)
             End Sub)
    End Sub

    <Fact>
    Sub TossCoinSpinsToASideAndCloses()
        OnUi(Sub()
                 Dim match = OpenMatch(Start(), Temp("toss.tbts", True))
                 Dim side As String = Nothing
                 ' frmCoin opens modally from the toss tap, so its handling is queued first and
                 ' runs from the dialog's own message loop.
                 Later(Function() Application.OpenForms.OfType(Of frmCoin).Any(),
                       Sub()
                           Dim coin = Application.OpenForms.OfType(Of frmCoin).Single()
                           Tap(coin.picCoin)
                           ' The coin has landed once its spin timer stops.
                           Later(Function() Not coin.Timer1.Enabled,
                                 Sub()
                                     ' The first picture in Controls is the one at the front of
                                     ' the z-order, taken here as the face shown.
                                     Dim front = coin.Controls.OfType(Of PictureBox).First()
                                     side = If(front Is coin.picLeft0, "Left", If(front Is coin.picRight0, "Right", "neither"))
                                     Tap(coin.picClose)
                                 End Sub)
                       End Sub)
                 Tap(match.picToss)
                 Assert.Contains(side, {"Left", "Right"})
                 Assert.Empty(Application.OpenForms.OfType(Of frmCoin))
             End Sub)
    End Sub

    <Fact>
    Sub ReportZoomsAndTakesHeaderFooterAndWrap()
        OnUi(Sub()
                 Dim main = Start()
                 Dim match = OpenMatch(main, Temp("report.tbts", True))
                 ' Zooming in makes the note box 260 high; zooming out takes it back to 44.
                 Tap(match.picZoomIn)
                 Assert.Equal(260, match.txtNote.Height)
                 Tap(match.picHeader)
                 ' With no games played, the header shows 0 - 0 and an empty game list in
                 ' brackets, followed by the setup details.
                 Assert.StartsWith("MATCH REPORT" & vbCrLf & vbCrLf & "Ann" & vbCrLf & "-v-" & vbCrLf & "Bob" & vbCrLf & "0 - 0 ()" & vbCrLf & vbCrLf &
                                   "Competition: League, Final" & vbCrLf, match.txtNote.Text)
                 Tap(match.picFooter)
                 Assert.EndsWith(vbCrLf & "Match Duration: 00:00:00" & vbCrLf & vbCrLf & "END", match.txtNote.Text)
                 Tap(match.picWrap)
                 Assert.True(match.txtNote.WordWrap)
                 Tap(match.picUnwrap)
                 Assert.False(match.txtNote.WordWrap)
                 Tap(match.picZoomOut)
                 Assert.Equal(44, match.txtNote.Height)
                 ' Edit Report shows the report tools, View Match hides them and View Report shows
                 ' them again.
                 main.mnuEditReport.PerformClick()
                 Assert.True(match.picFooter.Visible)
                 main.mnuViewMatch.PerformClick()
                 Assert.False(match.picFooter.Visible)
                 main.mnuViewReport.PerformClick()
                 Assert.True(match.picFooter.Visible)
             End Sub)
    End Sub

    <Fact>
    Sub UndoTakesBackOneChangeOnlyWhileUnsaved()
        OnUi(Sub()
                 Dim main = Start()
                 Dim match = OpenMatch(main, Temp("undo.tbts", True))
                 Score(match, "H")
                 main.mnuUndo.PerformClick()
                 Assert.Equal("1", match.txtHomeGame.Text)
                 Score(match, "H")
                 ' Two undos in a row after the second point take the score back only to 1, with
                 ' home still serving.
                 main.mnuUndo.PerformClick()
                 match.ctxUndo.PerformClick()
                 Assert.Equal("1", match.txtHomeGame.Text)
                 Assert.True(match.chkHome.Checked)
                 Score(match, "H")
                 ' One more point, two in total, hands service to away, so service was restored
                 ' along with the score.
                 Assert.True(match.chkAway.Checked)
                 Tap(match.picZoomIn)
                 Tap(match.picHeader)
                 Tap(match.picHeader)
                 Tap(match.picFooter)
                 Dim before = match.txtNote.Text
                 Tap(match.picFooter)
                 match.ctxUndo.PerformClick()
                 ' Undo also takes back the last note change, here the second footer.
                 Assert.Equal(before, match.txtNote.Text)
             End Sub)
    End Sub

    <Fact>
    Sub ProtectLocksAndUnprotectUnlocks()
        OnUi(Sub()
                 Dim main = Start()
                 Dim match = OpenMatch(main, Temp("protect.tbts", True))
                 main.mnuProtect.PerformClick()
                 Assert.False(match.Enabled)
                 main.mnuUnprotect.PerformClick()
                 Assert.True(match.Enabled)
             End Sub)
    End Sub

    <Fact>
    Sub SaveWritesScoresTimesAndNoteThatReadBack()
        OnUi(Sub()
                 Dim main = Start()
                 Dim file = Temp("save.tbts", True)
                 Dim match = OpenMatch(main, file)
                 Score(match, "HHA")
                 match.txtTimer.Text = "00:01:02"
                 Tap(match.picZoomIn)
                 Tap(match.picFooter)
                 Dim seen = Answer("OK")
                 main.mnuSave.PerformClick()
                 Assert.Equal({"File Saved"}, seen)
                 Assert.Equal("No", match.txtSave.Text)
                 Dim saved As New DataSet
                 saved.ReadXmlSchema(Path.Combine(AppFolder, "Match.xsd"))
                 saved.ReadXml(file)
                 Dim row = saved.Tables("Match").Rows(0)
                 ' Time stays at zero because the match clock never ran, while Timer holds the
                 ' typed value.
                 Assert.Equal("2 1 00:00:00 00:01:02 Ann", String.Join(" ", {row("HomeGame"), row("AwayGame"), row("Time"), row("Timer"), row("Home1")}))
                 Assert.Equal(match.txtNote.Text, row("Note"))
             End Sub)
    End Sub

    <Fact>
    Sub AutosaveWritesTheBackupBesideTheMatch()
        OnUi(Sub()
                 Dim match = OpenMatch(Start(), Temp("auto.tbts", True))
                 Dim backup = Temp("Table Tennis Backup.ttbk")
                 Score(match, "HH")
                 ' Autosave runs every 60000 ms, one minute; the test shortens it to 100 ms rather
                 ' than wait.
                 Assert.Equal(60000, match.SaveTimer.Interval)
                 Assert.True(match.SaveTimer.Enabled)
                 match.SaveTimer.Interval = 100
                 Pump(Function() IO.File.Exists(backup))
                 Assert.Contains("<HomeGame>2</HomeGame>", IO.File.ReadAllText(backup))
                 ' Autosave leaves the match marked unsaved; only the save command clears it.
                 Assert.Equal("Yes", match.txtSave.Text)
             End Sub)
    End Sub

    <Fact>
    Sub ExportWritesAWebPageOrAPlainDocument()
        OnUi(Sub()
                 Dim main = Start()
                 Dim match = OpenMatch(main, Temp("export.tbts", True))
                 Score(match, New String("H"c, 11))
                 Dim web = Temp("report.html"), word = Temp("report.doc")
                 Dim seen = Answer(web, "OK")
                 main.mnuExport.PerformClick()
                 Assert.Equal({"file", "Export Successful"}, seen)
                 ' The HTML page wraps the note in a pre block, with the apostrophe written as an
                 ' entity.
                 Assert.EndsWith("<body><pre>1&#39;: Game 1 won by Ann, 11-0" & vbCrLf & "</pre></body></html>", IO.File.ReadAllText(web))
                 seen = Answer(Path.Combine(Path.GetTempPath(), "nowhere", "report.html"), "OK")
                 main.mnuExport.PerformClick()
                 ' A folder that does not exist makes the export fail with this message.
                 Assert.Equal({"file", "File not valid"}, seen)
                 Dim again = Temp("again.html")
                 seen = Answer(again, "OK")
                 main.mnuExport.PerformClick()
                 Assert.Equal({"file", "Export Successful"}, seen)
                 Assert.True(IO.File.Exists(again))
                 seen = Answer(word, "OK")
                 ' The save dialog's second filter selects the plain document, which holds the
                 ' note text as it stands.
                 main.dlgSave.FilterIndex = 2
                 main.mnuExport.PerformClick()
                 Assert.Equal(match.txtNote.Text, IO.File.ReadAllText(word))
             End Sub)
    End Sub

End Class
