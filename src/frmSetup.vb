' Runs a step-by-step setup wizard for a table tennis match and saves it as an XML match file. On
' load it can read an existing file, checking it against Match.xsd, and copy each field into a
' 23-slot string array. Next and Back move an integer screen index through ten screens; each step
' first stores the current screen's value in the array, then redraws the next screen from it.
' Finishing, or setting the hidden txtSave box to "Now", writes the whole array to XML through
' CreateMatchFile and WriteToFile; the finished path then offers to open the match in frmOpen.
Partial Public Class frmSetup

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' Receives the schema, then the data of a loaded file; only its "Match" table is read
    ''' afterwards, by BindTemp.
    ''' </summary>
    Private dsMatch As DataSet = New DataSet
    Private xmlMatch As String
    ''' <summary>
    ''' Index of the visible wizard screen: 0 is the format, 1 the players, 2 points, 3 sets, 4 to 9
    ''' the date, start time, competition, round, court and umpire.
    ''' </summary>
    Private iScreen As Integer
    ''' <summary>
    ''' Holds 23 values (indexes 0 to 22) in the element order PopulateArray and WriteToFile share;
    ''' the wizard edits only slots 1 to 10 and 17 to 19, and every other slot passes from the read
    ''' file to the written one unchanged.
    ''' </summary>
    Private sMatchDetails(22) As String
    ''' <summary>
    ''' Set only by the last Next click; it makes CreateMatchFile ask for a path when none is set
    ''' and makes WriteToFile offer to start the match.
    ''' </summary>
    Private bFinished As Boolean
    'works out the current applications path
#Region "Application Path"

    Private Function GetAppPath() As String
        ' Uses the folder of the assembly that calls this method, so Match.xsd is looked for
        ' beside the program and not in the working directory.
        Return System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetCallingAssembly.Location)
    End Function

#End Region

#Region "Setup Load"

    Private Sub Setup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'show the form
        Me.Visible = False
        ' A blank txtFile means a new match, so every array slot stays empty and the screens show
        ' blanks and defaults.
        If txtFile.Text <> "" Then

            Call ReadFile()
            ' ReadFile clears txtFile when it fails, so this stops before PopulateArray touches a
            ' DataSet that was never filled, and the form stays hidden.
            If txtFile.Text = "" Then Exit Sub
            Call PopulateArray()

        End If

        'set controls up
        Me.Visible = True
        pnlInput.Enabled = True
        Call SetupSinglesDoubles()
        ' Filling the array and setting the radio buttons fire the change handlers, which set
        ' "Yes"; resetting the flag last means loading alone never counts as an edit.
        txtSave.Text = "No"

    End Sub

#End Region

#Region "Read Match File"

    Private Sub ReadFile()

        'read old match file
        On Error GoTo error_capture
        xmlMatch = txtFile.Text
        ' The schema must be read before the data so that ReadXml builds the "Match" table and its
        ' columns from it and not by guessing them from the file.
        Dim sSchema As String = GetAppPath() & "\Match.xsd"
        Dim fsSchema As New System.IO.FileStream(sSchema, IO.FileMode.Open, IO.FileAccess.Read)
        Dim fsMatch As New System.IO.FileStream(xmlMatch, IO.FileMode.Open, IO.FileAccess.Read)
        Dim xtrSchema As New System.Xml.XmlTextReader(fsSchema)
        Dim xtrMatch As System.Xml.XmlTextReader
        dsMatch.ReadXmlSchema(xtrSchema)
        xtrSchema.Close()
        fsSchema.Close()
        xtrMatch = New System.Xml.XmlTextReader(fsMatch)
        dsMatch.ReadXml(xtrMatch)
        xtrMatch.Close()
        fsMatch.Close()
        Exit Sub
' Any failure while opening or reading either file ends here: the files are closed, the message
' shown and txtFile cleared, so that the main window closes the setup.
error_capture:
        If fsSchema IsNot Nothing Then fsSchema.Close()
        If fsMatch IsNot Nothing Then fsMatch.Close()
        Call InvalidFileMessage()
        txtFile.Text = ""


    End Sub

#End Region

#Region "Setup Array"

    ''' <summary>
    ''' Each element name goes into a fixed slot; WriteToFile writes the same slots back under the
    ''' same names, so changing an index here means changing it there too.
    ''' </summary>
    Private Sub PopulateArray()

        Call BindTemp(0, "Header")
        Call BindTemp(1, "Home1")
        Call BindTemp(2, "Home2")
        Call BindTemp(3, "Away1")
        Call BindTemp(4, "Away2")
        Call BindTemp(5, "Date")
        Call BindTemp(6, "StartTime")
        Call BindTemp(7, "Competition")
        Call BindTemp(8, "Round")
        Call BindTemp(9, "Court")
        Call BindTemp(10, "Umpire")
        Call BindTemp(11, "Time")
        Call BindTemp(12, "Timer")
        Call BindTemp(13, "HomeGame")
        Call BindTemp(14, "AwayGame")
        Call BindTemp(15, "HomeMatch")
        Call BindTemp(16, "AwayMatch")
        Call BindTemp(17, "Format")
        Call BindTemp(18, "Points")
        Call BindTemp(19, "Sets")
        Call BindTemp(20, "Note")
        Call BindTemp(21, "GameScores")
        Call BindTemp(22, "Server")

    End Sub

    ''' <summary>
    ''' Borrows txtEntry to pull one column of the table's current row: adding the binding copies
    ''' the value into Text, and clearing the binding at once frees the box for the wizard screens.
    ''' </summary>
    Private Sub BindTemp(ByVal iArray As Integer, ByVal sElement As String)

        ' Assumes the schema defines a table named "Match"; any other name returns no table here.
        Dim dtMatch As DataTable = dsMatch.Tables("Match")

        txtEntry.DataBindings.Add( _
            New Binding("Text", dtMatch, sElement))
        sMatchDetails(iArray) = txtEntry.Text
        txtEntry.DataBindings.Clear()

    End Sub

#End Region

#Region "Next / Back"

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click

        ' Each branch first saves what the visible screen holds, then builds the next one; iScreen
        ' is raised only at the end, so the branch is picked by the screen being left.
        If iScreen = 0 Then

            'write screen 1 and setup screen 2
            Call WriteSinglesDoubles()
            Call Clear()
            Call SetupPlayers()
            cmdBack.Enabled = True

        ElseIf iScreen = 1 Then

            'write screen 2 and setup screen 3
            Call WritePlayers()
            Call Clear()
            ' SetupCount shows the stored value of slot 18, or 11 when it is blank, so a new match
            ' starts at 11 points.
            Call SetupCount("Games to:", "Points", 18, 11)

        ElseIf iScreen = 2 Then

            'write screen 3 and setup screen 4
            sMatchDetails(18) = numCounter.Text
            Call Clear()
            Call SetupCount("Best of:", "Sets", 19, 5)

        ElseIf iScreen = 3 Then

            'write screen 4 and setup screen 5
            sMatchDetails(19) = numCounter.Text
            Call Clear()
            ' Screens 4 to 9 all reuse txtEntry; SetupMatchDetails replaces its text each time, so
            ' Clear is needed only when leaving the counter screen.
            Call SetupMatchDetails("Date:", 5)

        ElseIf iScreen = 4 Then

            'write screen 5 and setup screen 6
            sMatchDetails(5) = txtEntry.Text
            Call SetupMatchDetails("Start Time:", 6)

        ElseIf iScreen = 5 Then

            'write screen 6 and setup screen 7
            sMatchDetails(6) = txtEntry.Text
            Call SetupMatchDetails("Competition:", 7)

        ElseIf iScreen = 6 Then

            'write screen 7 and setup screen 8
            sMatchDetails(7) = txtEntry.Text
            Call SetupMatchDetails("Round:", 8)

        ElseIf iScreen = 7 Then

            'write screen 8 and setup screen 9
            sMatchDetails(8) = txtEntry.Text
            Call SetupMatchDetails("Court:", 9)

        ElseIf iScreen = 8 Then

            'write screen 9 and setup screen 10
            sMatchDetails(9) = txtEntry.Text
            Call SetupMatchDetails("Umpire:", 10)
            ' Screen 9 is the last, so the button is relabelled for the final step; cmdBack puts
            ' "Next >" back when leaving it.
            cmdNext.Text = "Finish"

        ElseIf iScreen = 9 Then

            'write screen 10 and save the file
            sMatchDetails(10) = txtEntry.Text
            bFinished = True
            Call CreateMatchFile()

        End If

        ' After Finish iScreen becomes 10, which no branch here or in cmdBack_Click handles.
        iScreen = iScreen + 1

    End Sub

    Private Sub cmdBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBack.Click

        ' Mirrors cmdNext_Click: the current entry is stored before stepping back, so an edit made
        ' on one screen is kept when the user returns to it.
        If iScreen = 1 Then

            'go back to the start
            Call WritePlayers()
            Call Clear()
            Call SetupSinglesDoubles()
            cmdBack.Enabled = False

        ElseIf iScreen = 2 Then

            sMatchDetails(18) = numCounter.Text
            Call Clear()
            Call SetupPlayers()

        ElseIf iScreen = 3 Then

            sMatchDetails(19) = Me.numCounter.Text
            Call Clear()
            Call SetupCount("Games to:", "Points", 18, 11)

        ElseIf iScreen = 4 Then

            sMatchDetails(5) = txtEntry.Text
            Call Clear()
            Call SetupCount("Best of:", "Sets", 19, 5)

        ElseIf iScreen = 5 Then

            sMatchDetails(6) = txtEntry.Text
            Call SetupMatchDetails("Date:", 5)

        ElseIf iScreen = 6 Then

            sMatchDetails(7) = txtEntry.Text
            Call SetupMatchDetails("Start Time:", 6)

        ElseIf iScreen = 7 Then

            sMatchDetails(8) = txtEntry.Text
            Call SetupMatchDetails("Competition:", 7)

        ElseIf iScreen = 8 Then

            sMatchDetails(9) = txtEntry.Text
            Call SetupMatchDetails("Round:", 8)

        ElseIf iScreen = 9 Then

            sMatchDetails(10) = txtEntry.Text
            Call SetupMatchDetails("Court:", 9)
            cmdNext.Text = "Next >"

        End If

        iScreen = iScreen - 1

    End Sub

#End Region

#Region "Set Screens"

    ''' <summary>
    ''' Hides every control that varies between screens; lblEntry is always overwritten by the next
    ''' Setup routine, so it is left alone.
    ''' </summary>
    Private Sub Clear()

        lblUnit.Visible = False
        lblV.Visible = False
        numCounter.Visible = False
        radA.Visible = False
        radB.Visible = False
        txtAway1.Visible = False
        txtAway2.Visible = False
        txtEntry.Visible = False
        txtHome1.Visible = False
        txtHome2.Visible = False

    End Sub

    Private Sub SetupSinglesDoubles()

        lblEntry.Text = "Match Format:"
        radA.Text = "Singles"
        radA.Visible = True
        radB.Text = "Doubles"
        radB.Visible = True

        ' Anything but "Singles", including the blank slot of a new match, selects Doubles.
        If sMatchDetails(17) = "Singles" Then

            radB.Checked = False
            radA.Checked = True

        Else

            radA.Checked = False
            radB.Checked = True

        End If

    End Sub

    Private Sub SetupPlayers()

        lblEntry.Text = "Players:"
        lblV.Visible = True
        txtHome1.Visible = True
        txtAway1.Visible = True


        ' Singles shows one box per side at Top 108; doubles moves the first boxes up to 96 and
        ' shows the second pair below them.
        If sMatchDetails(17) = "Singles" Then

            txtHome1.Top = 108
            txtAway1.Top = 108

        Else

            txtHome1.Top = 96
            txtHome2.Visible = True
            txtAway1.Top = 96
            txtAway2.Visible = True

        End If

        ' The second-player boxes are filled even when hidden, so WritePlayers saves their old
        ' values back and switching to Singles does not erase them.
        txtHome1.Text = sMatchDetails(1)
        txtHome2.Text = sMatchDetails(2)
        txtAway1.Text = sMatchDetails(3)
        txtAway2.Text = sMatchDetails(4)
        txtHome1.Focus()

    End Sub

    Private Sub SetupCount(ByVal sIntro As String, ByVal sUnit As String, ByVal iArray As Integer, ByVal iDefault As Integer)

        lblEntry.Text = sIntro
        numCounter.Visible = True
        lblUnit.Visible = True
        lblUnit.Text = sUnit

        If sMatchDetails(iArray) = "" Then

            ' The Integer default is turned into text on assignment, e.g. 5 for sets becomes "5".
            numCounter.Text = iDefault

        Else

            numCounter.Text = sMatchDetails(iArray)

        End If

    End Sub

    Private Sub SetupMatchDetails(ByVal sEntry As String, ByVal iArray As Integer)

        lblEntry.Text = sEntry
        txtEntry.Visible = True
        txtEntry.Text = sMatchDetails(iArray)
        txtEntry.Focus()

    End Sub

#End Region

#Region "Changed!"

    Private Sub WriteSinglesDoubles()

        If radA.Checked = True Then

            sMatchDetails(17) = "Singles"

        Else

            sMatchDetails(17) = "Doubles"


        End If


    End Sub

    Private Sub WritePlayers()

        sMatchDetails(1) = txtHome1.Text
        sMatchDetails(2) = txtHome2.Text
        sMatchDetails(3) = txtAway1.Text
        sMatchDetails(4) = txtAway2.Text

    End Sub

    ''' <summary>
    ''' Stores only the visible screen's value into its slot, with the same index map as
    ''' cmdNext_Click, without changing screens; used before a save started through txtSave.
    ''' </summary>
    Private Sub WriteLastChange()

        If iScreen = 0 Then

            Call WriteSinglesDoubles()

        End If

        If iScreen = 1 Then

            Call WritePlayers()

        End If

        If iScreen = 2 Then

            sMatchDetails(18) = numCounter.Text

        End If

        If iScreen = 3 Then

            sMatchDetails(19) = numCounter.Text

        End If

        If iScreen = 4 Then

            sMatchDetails(5) = txtEntry.Text
        End If

        If iScreen = 5 Then

            sMatchDetails(6) = txtEntry.Text

        End If

        If iScreen = 6 Then

            sMatchDetails(7) = txtEntry.Text

        End If

        If iScreen = 7 Then

            sMatchDetails(8) = txtEntry.Text

        End If

        If iScreen = 8 Then

            sMatchDetails(9) = txtEntry.Text

        End If

        If iScreen = 9 Then

            sMatchDetails(10) = txtEntry.Text

        End If

    End Sub

    ''' <summary>
    ''' These change handlers all mark unsaved edits by setting txtSave to "Yes"; they fire even
    ''' when code fills the controls.
    ''' </summary>
    Private Sub txtHome1_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtHome1.TextChanged
        txtSave.Text = "Yes"

    End Sub

    Private Sub txtHome2_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtHome2.TextChanged
        txtSave.Text = "Yes"

    End Sub

    Private Sub txtAway1_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAway1.TextChanged
        txtSave.Text = "Yes"

    End Sub

    Private Sub txtAway2_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAway2.TextChanged
        txtSave.Text = "Yes"

    End Sub

    Private Sub txtEntry_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEntry.TextChanged
        txtSave.Text = "Yes"

    End Sub

    Private Sub radA_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radA.CheckedChanged
        txtSave.Text = "Yes"

    End Sub

    Private Sub radB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radB.CheckedChanged
        txtSave.Text = "Yes"

    End Sub

    Private Sub numCounter_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numCounter.ValueChanged
        txtSave.Text = "Yes"

    End Sub

    Private Sub txtSave_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSave.TextChanged
        ' txtSave also works as a command: writing "Now" into it saves the visible screen's value
        ' and then the file, whether or not the wizard has finished.
        If txtSave.Text = "Now" Then

            Call WriteLastChange()
            Call CreateMatchFile()

        End If

    End Sub

#End Region

#Region "Save File"

    Private Sub CreateMatchFile()

        ' On the final step an existing path is overwritten at once, and a new match gets a save
        ' dialog; cancelling it writes nothing and leaves txtFile blank.
        If bFinished Then

            If txtFile.Text <> "" Then

                'already a file so write without asking
                Call WriteToFile(txtFile.Text)

            Else

                dlgSave.Filter = "Table Tennis Files (*.tbts)|*.tbts"
                If dlgSave.ShowDialog = DialogResult.OK Then

                    txtFile.Text = dlgSave.FileName
                    Call WriteToFile(txtFile.Text)

                End If


            End If

        Else

            ' Before Finish no dialog is shown, so the save goes to the path already in txtFile;
            ' if that is blank, creating the writer fails and the invalid-file message is shown.
            Call WriteToFile(txtFile.Text)

        End If


    End Sub

    Private Sub WriteToFile(ByVal sFile As String)

        ' Set to Nothing first so the error handler can tell whether the writer was ever opened
        ' before closing it.
        Dim xmlTextFile As System.Xml.XmlTextWriter = Nothing

        On Error GoTo error_capture

        ' Open a file for XmlTextWriter to create.
        xmlTextFile = New System.Xml.XmlTextWriter(sFile, Nothing)

        ' Make the output easy to read by humans.
        xmlTextFile.Formatting = System.Xml.Formatting.Indented

        ' Write the first Node
        xmlTextFile.WriteStartDocument()
        ' This outer element stays open until WriteEndDocument, which closes it after the Match
        ' element.
        xmlTextFile.WriteStartElement("matchdata")

        ' Set the base target for all the namespace.
        xmlTextFile.WriteAttributeString("xmlns", "http://tempuri.org/XMLSchema1.xsd")

        ' Set times if left as blank
        If sMatchDetails(11) = "" Then sMatchDetails(11) = "00:00:00"
        If sMatchDetails(12) = "" Then sMatchDetails(12) = "00:00:00"

        ' Set scores if left as blank
        If sMatchDetails(13) = "" Then sMatchDetails(13) = "0"
        If sMatchDetails(14) = "" Then sMatchDetails(14) = "0"
        If sMatchDetails(15) = "" Then sMatchDetails(15) = "0"
        If sMatchDetails(16) = "" Then sMatchDetails(16) = "0"

        ' Set server if left as blank
        If sMatchDetails(22) = "" Then sMatchDetails(22) = "H"

        ' Match element
        xmlTextFile.WriteStartElement("Match")

        ' Built from the detail slots; e.g. competition "League" and round "Final" give a first
        ' line "Competition: League, Final", followed by date, start time, court and umpire lines
        ' and a "KEY MATCH SCORES" heading.
        xmlTextFile.WriteElementString("Header", "Competition: " & sMatchDetails(7) & ", " & sMatchDetails(8) & _
                            vbCrLf & "Date: " & sMatchDetails(5) & ", Start Time: " & sMatchDetails(6) & _
                            vbCrLf & "Played on Court: " & sMatchDetails(9) & vbCrLf & "Umpire: " & sMatchDetails(10) & _
                            vbCrLf & vbCrLf & "KEY MATCH SCORES" & vbCrLf & vbCrLf)
        xmlTextFile.WriteElementString("Home1", sMatchDetails(1))
        xmlTextFile.WriteElementString("Home2", sMatchDetails(2))
        xmlTextFile.WriteElementString("Away1", sMatchDetails(3))
        xmlTextFile.WriteElementString("Away2", sMatchDetails(4))
        xmlTextFile.WriteElementString("Date", sMatchDetails(5))
        xmlTextFile.WriteElementString("StartTime", sMatchDetails(6))
        xmlTextFile.WriteElementString("Competition", sMatchDetails(7))
        xmlTextFile.WriteElementString("Round", sMatchDetails(8))
        xmlTextFile.WriteElementString("Court", sMatchDetails(9))
        xmlTextFile.WriteElementString("Umpire", sMatchDetails(10))
        xmlTextFile.WriteElementString("Time", sMatchDetails(11))
        xmlTextFile.WriteElementString("Timer", sMatchDetails(12))
        xmlTextFile.WriteElementString("HomeGame", sMatchDetails(13))
        xmlTextFile.WriteElementString("AwayGame", sMatchDetails(14))
        xmlTextFile.WriteElementString("HomeMatch", sMatchDetails(15))
        xmlTextFile.WriteElementString("AwayMatch", sMatchDetails(16))
        xmlTextFile.WriteElementString("Format", sMatchDetails(17))
        xmlTextFile.WriteElementString("Points", sMatchDetails(18))
        xmlTextFile.WriteElementString("Sets", sMatchDetails(19))
        xmlTextFile.WriteElementString("Note", sMatchDetails(20))
        xmlTextFile.WriteElementString("GameScores", sMatchDetails(21))
        xmlTextFile.WriteElementString("Server", sMatchDetails(22))

        'the closing Match element
        xmlTextFile.WriteEndElement()

        ' Write the root(closing) Match document element.
        xmlTextFile.WriteEndDocument()

        ' Write the XML to file and close the xmlTextWriter
        xmlTextFile.Flush()
        xmlTextFile.Close()
        ' Loading the file just written makes malformed output raise an error here, so it reaches
        ' error_capture and not the success message.
        Dim xmlDoc As New System.Xml.XmlDocument()
        xmlDoc.PreserveWhitespace = True
        xmlDoc.Load(sFile)

        ' Cleared only after the write and reload succeed, so a failed save leaves the edit flag
        ' as it was.
        txtSave.Text = "No"
        'alert the file is saved
        If bFinished Then
            ' The answer only matters on the final step; a save started through txtSave only
            ' confirms the write.
            If MessageBox.Show("File Saved" & vbCrLf & "Begin Match?", "Save", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then

                'begin the match
                pnlInput.Enabled = False
                Dim child As frmOpen = New frmOpen

                ' The new window gets the path of the file just written and runs modally, so this
                ' code waits here until it closes.
                child.txtNewFile.Text = sFile
                child.ShowDialog()
                ' Exiting from that window disposes this one; under Mono the first window's message
                ' loop would then wait on with no window left, so the program ends here.
                If Me.IsDisposed Then End
                child = Nothing

            End If
        Else
            MessageBox.Show("File Saved", "Save", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

        End If

        'capture any errors
        Exit Sub
error_capture:
        ' Closing the writer releases the file even when writing stopped partway.
        If xmlTextFile IsNot Nothing Then xmlTextFile.Close()
        Call InvalidFileMessage()

    End Sub

    ''' <summary>
    ''' Shared by read and write failures, so the same message covers a bad schema, a bad match file
    ''' or a failed save.
    ''' </summary>
    Private Sub InvalidFileMessage()

        MessageBox.Show("File not valid", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)

    End Sub

#End Region

End Class
