' The main window hosts the setup, match and closing screens as child controls and drives them
' through its menu, after a demo check at load. At load it reads an app type from an XML file
' beside the program. For a demo type it writes or reads a date file at the drive root and ends
' the program once the stored date has passed or a file cannot be parsed. The menu handlers record
' the shown screen in sForm, call Check to offer a save before a screen is replaced or closed, and
' switch the menu items to suit. Saving, editing and exporting never call the child screens
' directly; they write marker strings such as "Now" or "Undo" into text boxes on them.
Option Strict Off
Option Explicit On 
Imports System.IO
Imports System.Reflection
Imports System.Xml

Public Class frmOpen

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Child screens added to this form's Controls; frmMatch is disposed before a new setup or
    ''' match screen is created.
    ''' </summary>
    Private frmMatch As frmMatch = Nothing
    Private frmSetup As frmSetup = Nothing
    Private frmClose As frmClose = Nothing
    ''' <summary>
    ''' Shared by ReadFile, GetAppType and GetDemoDate; Match.xsd is loaded as its schema on every
    ''' read.
    ''' </summary>
    Private dsApp As New DataSet
    ''' <summary>
    ''' sForm names the shown screen as "Setup", "Match" or "Close" and picks the branch taken by
    ''' Check, mnuSave and mnuClose; sFile holds the last file picked in an open dialog.
    ''' </summary>
    Private xsdApp, sFile, sForm As String

    ''' <summary>
    ''' Directory of the assembly that called this method, used to find AppType.scad and Match.xsd
    ''' beside the program.
    ''' </summary>
    Private Function GetAppPath() As String
        Dim strPath As String

        strPath = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetCallingAssembly().Location)
        GetAppPath = strPath
    End Function

    ''' <summary>
    ''' Branches on the type in AppType.scad: a first demo run writes the used type and a date four
    ''' days ahead; a used demo compares that date with today; the full type removes the date file;
    ''' any other value ends the program.
    ''' </summary>
    Private Sub frmOpen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sType, sAppType As String

        ' An error in any step, such as a missing table or a code that CInt cannot parse in
        ' bCheck, lands at L0.
        On Error GoTo L0

        sAppType = GetAppType()
        If sAppType = "New3366" Then
            ' The path is rooted, so the date file sits at the root of the current drive rather
            ' than beside the program, and its presence tells a first run from a later one.
            If Not File.Exists("\AppDD.scad.tbts") Then
                ' WriteUsedDemo rewrites AppType.scad so later starts take the Used3366 branch.
                WriteUsedDemo()
                WriteDemoDate()
            Else
                sType = GetDemoDate()
                If bCheck(sType) = False Then
                    ExpiredMessage()
                    Application.Exit()
                End If
            End If
        ElseIf sAppType = "Used3366" Then
            sType = GetDemoDate()
            If bCheck(sType) = False Then
                ExpiredMessage()
                Application.Exit()
            End If
        ElseIf sAppType = "3855" Then
            ' File.Delete does nothing when the file is absent, so a full install with no demo
            ' file passes here.
            File.Delete("\AppDD.scad.tbts")
        Else
            ExpiredMessage()
            Application.Exit()
        End If

        Exit Sub
L0:
        MessageBox.Show("Demo File not valid.  " & vbCrLf & _
         "Please Re-Install.", "Error", _
         MessageBoxButtons.OK, MessageBoxIcon.Error, _
         MessageBoxDefaultButton.Button1)

        Application.Exit()
        ' As after ExpiredMessage: the window closes in its Load, with no menu for Mono to set.
        Me.Menu = Nothing

    End Sub

    ''' <summary>
    ''' Reads the Type column by binding it to the hidden text box txtAppTemp, which shows the value
    ''' of the table's first row.
    ''' </summary>
    Private Function GetAppType() As String
        Dim sType As String

        Call ReadFile(GetAppPath() & "\AppType.scad")
        Dim appType As DataTable = dsApp.Tables("AppType")
        ' The text box is reused for Type and Reg, and a second binding on Text would throw, so
        ' the old one is cleared first.
        txtAppTemp.DataBindings.Clear()
        txtAppTemp.DataBindings.Add(New Binding("Text", appType, "Type"))
        sType = txtAppTemp.Text
        Return sType

    End Function

    ''' <summary>
    ''' Same binding as GetAppType, but on the Reg column of the root-level date file, giving the
    ''' code that sEncode wrote.
    ''' </summary>
    Private Function GetDemoDate() As String
        Dim sType As String

        Call ReadFile("\AppDD.scad.tbts")
        Dim appType As DataTable = dsApp.Tables("AppType")
        txtAppTemp.DataBindings.Clear()
        txtAppTemp.DataBindings.Add(New Binding("Text", appType, "Reg"))
        sType = txtAppTemp.Text
        Return sType

    End Function

    ''' <summary>
    ''' Loads Match.xsd as the schema of dsApp and then the given XML file as its data. On any error
    ''' it simply returns, leaving dsApp with whatever it held at that point.
    ''' </summary>
    Private Sub ReadFile(ByVal xmlApp As String)

        On Error GoTo L0

        xsdApp = GetAppPath() & "\Match.xsd"

        Dim fsApp As New FileStream(xmlApp, FileMode.Open, FileAccess.Read)
        Dim fsAppxsd As New FileStream(xsdApp, FileMode.Open, FileAccess.Read)
        Dim xmlAppread As XmlTextReader

        Dim xsdApprdr As New XmlTextReader(fsAppxsd)
        ' The schema goes in before the data so that ReadXml fills the AppType table defined
        ' there.
        dsApp.ReadXmlSchema(xsdApprdr)
        xsdApprdr.Close()
        fsAppxsd.Close()

        xmlAppread = New XmlTextReader(fsApp)

        ' Drops the rows of the previous read, so only this file's rows remain.
        dsApp.Clear()

        dsApp.ReadXml(xmlAppread)
        xmlAppread.Close()
        fsApp.Close()

L0:
    End Sub

    ''' <summary>
    ''' Writes the date file as a matchdata root holding one AppType element whose Reg child carries
    ''' the code from sEncode. Errors are ignored.
    ''' </summary>
    Private Sub WriteDemoDate()
        Dim xmlDoc As XmlDocument, xmlAppw As XmlTextWriter = Nothing

        On Error GoTo L0

        ' With a null encoding, XmlTextWriter writes UTF-8.
        xmlAppw = New XmlTextWriter("\AppDD.scad.tbts", Nothing)
        xmlAppw.Formatting = Formatting.Indented
        xmlAppw.WriteStartDocument()
        xmlAppw.WriteStartElement("matchdata")
        xmlAppw.WriteAttributeString("xmlns", "http://tempuri.org/XMLSchema1.xsd")

        xmlAppw.WriteStartElement("AppType")

        xmlAppw.WriteElementString("Reg", sEncode())

        xmlAppw.WriteEndElement()

        xmlAppw.WriteEndDocument()
        xmlAppw.Flush()
        xmlAppw.Close()

        xmlDoc = New XmlDocument()
        xmlDoc.PreserveWhitespace = True
        xmlDoc.Load(sFile)
L0:
    End Sub

    ''' <summary>
    ''' Overwrites AppType.scad beside the program with the type Used3366, using the same layout as
    ''' the date file.
    ''' </summary>
    Private Sub WriteUsedDemo()
        Dim xmlDoc As XmlDocument, xmlAppw As XmlTextWriter = Nothing

        On Error GoTo L0


        xmlAppw = New XmlTextWriter(GetAppPath() & "\AppType.scad", Nothing)
        xmlAppw.Formatting = Formatting.Indented
        xmlAppw.WriteStartDocument()
        xmlAppw.WriteStartElement("matchdata")
        xmlAppw.WriteAttributeString("xmlns", "http://tempuri.org/XMLSchema1.xsd")

        xmlAppw.WriteStartElement("AppType")

        xmlAppw.WriteElementString("Type", "Used3366")

        xmlAppw.WriteEndElement()

        xmlAppw.WriteEndDocument()
        xmlAppw.Flush()
        xmlAppw.Close()

        xmlDoc = New XmlDocument()
        xmlDoc.PreserveWhitespace = True
        xmlDoc.Load(sFile)
L0:
    End Sub

    ''' <summary>
    ''' Builds the stored code from the date four days after today: a fixed five-digit group, the
    ''' two-digit day, another group, the two-digit month, a third group, the four-digit year and a
    ''' closing "04". For example, day 9 and month 3 give "5830209939430358499", then the four year
    ''' digits and "04", 25 characters in all.
    ''' </summary>
    Private Function sEncode() As String
        Dim sDate, sYear, sMonth, sDay As String
        Dim ssdate As DateTime
        ssdate = DateTime.Today.AddDays(4)
        sDay = Format(ssdate.Day, "00")
        ssdate = DateTime.Today
        sMonth = Format(ssdate.AddDays(4).Month, "00")
        ssdate = DateTime.Today
        sYear = CStr(ssdate.AddDays(4).Year)

        sDate = "58302" & sDay & "93943" & sMonth & "58499" & sYear & "04"
        Return sDate

    End Function


    ''' <summary>
    ''' Takes the day from characters 6-7, the month from 13-14 and the last year digit from 23,
    ''' which matches sEncode's layout, where the year fills 20-23. Both dates are compared as
    ''' numbers of the form YMMDD. With day 09, month 03 and a year ending in 1, the demo value is
    ''' 10309. Day 05 of that month gives 10305, so the check passes; from day 09 on it fails,
    ''' because equal values fail.
    ''' </summary>
    Private Function bCheck(ByVal sDemoDate) As Boolean
        Dim iSystemDate, iDemoDate As Integer
        Dim sDemoDay, sDemoMonth, sSystemYear, sSystemMonth, sSystemDay, sDemoYear As String

        sSystemDay = Format(DateTime.Today.Day, "00")
        sSystemMonth = Format(DateTime.Today.Month, "00")
        sSystemYear = (Mid(CStr(DateTime.Today.Year), 4, 1))
        iSystemDate = CInt(sSystemYear & sSystemMonth & sSystemDay)

        sDemoDay = Mid(sDemoDate, 6, 2)
        sDemoMonth = Mid(sDemoDate, 13, 2)
        sDemoYear = Mid(sDemoDate, 23, 1)

        iDemoDate = CInt(sDemoYear & sDemoMonth & sDemoDay)

        Select Case iDemoDate
            Case Is > iSystemDate
                bCheck = True
            Case Else
                bCheck = False
        End Select

    End Function

    ''' <summary>
    ''' Only shows the message; each caller then calls Application.Exit itself.
    ''' </summary>
    Private Sub ExpiredMessage()
        MessageBox.Show("Demo has expired", "Demo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        ' The program ends after this message, and Mono fails to set the menu of a window closed
        ' in its Load.
        Me.Menu = Nothing
    End Sub

    ''' <summary>
    ''' Asks for confirmation and lets Check offer a save, then shows frmClose over the current
    ''' screen with the caption "Closing Application".
    ''' </summary>
    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        Dim indicator As DialogResult

        indicator = MessageBox.Show("Exit Table Tennis Scorecard?", "Exit", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

        If indicator = DialogResult.No Then Exit Sub

        If Not Check() Then Exit Sub

        frmClose = New Table_Tennis.frmClose
        Controls.Add(frmClose)

        frmClose.lblClosing.Text = "Closing Application"

        frmClose.BringToFront()
        frmClose.Visible = True

    End Sub

    ''' <summary>
    ''' Starts a new setup. Any match screen is disposed, and the fresh frmSetup has no file name,
    ''' so SaveSetup will ask for one.
    ''' </summary>
    Private Sub mnuNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNew.Click

        If Not Check() Then Exit Sub

        If frmMatch IsNot Nothing Then frmMatch.Dispose()
        frmSetup = New frmSetup
        Controls.Add(frmSetup)

        frmSetup.BringToFront()
        frmSetup.Visible = True

        sForm = "Setup"

        Call SetupSetupMenu()

    End Sub

    ''' <summary>
    ''' Setting this box to a path opens a match screen on that file. Clearing it at the end raises
    ''' this handler again, which then returns at the empty check.
    ''' </summary>
    Private Sub txtNewFile_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNewFile.TextChanged

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        If txtNewFile.Text = "" Then
            System.Windows.Forms.Cursor.Current = Cursors.Default
            Exit Sub
        End If

        frmMatch = New frmMatch
        Controls.Add(frmMatch)
        frmMatch.txtFile.Text = txtNewFile.Text

        frmMatch.BringToFront()
        frmMatch.Visible = True

        sForm = "Match"
        Call SetupMatchMenu()
        txtNewFile.Text = ""

        System.Windows.Forms.Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Opens the chosen file in a new setup screen; a txtFile found empty just after being set is
    ''' the failure signal tested below.
    ''' </summary>
    Private Sub mnuOpenSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpenSetup.Click

        If Not Check() Then Exit Sub

        dlgOpen.Filter = "Table Tennis Files (*.tbts)|*.tbts|Backup Files (*.ttbk)|*.ttbk"

        dlgOpen.FilterIndex = 1

        If dlgOpen.ShowDialog() = DialogResult.OK Then
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            sFile = dlgOpen.FileName
            If frmMatch IsNot Nothing Then frmMatch.Dispose()
            frmSetup = New frmSetup
            Controls.Add(frmSetup)
            frmSetup.txtFile.Text = sFile

            frmSetup.BringToFront()
            frmSetup.Visible = True
            If frmSetup.txtFile.Text = "" Then
                ' The file could not be read, so nothing is open.
                frmSetup.Dispose()
                sForm = "Close"
                SetupCloseMenu()
                Exit Sub
            End If

            sForm = "Setup"

            Call SetupSetupMenu()
            System.Windows.Forms.Cursor.Current = Cursors.Default

        End If

    End Sub

    ''' <summary>
    ''' Same flow as mnuOpenSetup_Click, but with a match screen that gets the match menu.
    ''' </summary>
    Private Sub mnuOpenMatch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpenMatch.Click

        If Not Check() Then Exit Sub

        dlgOpen.Filter = "Table Tennis Files (*.tbts)|*.tbts|Backup Files (*.ttbk)|*.ttbk"
        dlgOpen.FilterIndex = 1

        If dlgOpen.ShowDialog() = DialogResult.OK Then
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            sFile = dlgOpen.FileName
            If frmMatch IsNot Nothing Then frmMatch.Dispose()
            frmMatch = New frmMatch
            Controls.Add(frmMatch)
            frmMatch.txtFile.Text = sFile

            frmMatch.BringToFront()
            frmMatch.Visible = True
            If frmMatch.txtFile.Text = "" Then
                ' The file could not be read, so nothing is open.
                frmMatch.Dispose()
                sForm = "Close"
                SetupCloseMenu()
                Exit Sub
            End If

            sForm = "Match"

            Call SetupMatchMenu()
            System.Windows.Forms.Cursor.Current = Cursors.Default
        End If

    End Sub

    ''' <summary>
    ''' Asks about saving only when the shown screen's txtSave holds "Yes". Returns False only when
    ''' the user cancels the question or a save dialog, so the caller must then stop.
    ''' </summary>
    Private Function Check() As Boolean
        Dim bCheck As Boolean = True
        Dim sSaveQ As String

        If sForm = "Setup" Then

            If frmSetup.txtSave.Text = "Yes" Then

                sSaveQ = SaveQuestion()

                If sSaveQ = "Yes" Then

                    If frmSetup.txtFile.Text = "" Then
                        dlgSave.Filter = "Table Tennis Files (*.tbts)|*.tbts"
                        If dlgSave.ShowDialog() = DialogResult.OK Then
                            frmSetup.txtFile.Text = dlgSave.FileName
                            Call SaveSetup()
                        Else
                            bCheck = False
                        End If
                    ElseIf Mid(frmSetup.txtFile.Text, Len(frmSetup.txtFile.Text), 1) = "k" Then
                        dlgSave.Filter = "Table Tennis Files (*.tbts)|*.tbts"
                        If dlgSave.ShowDialog() = DialogResult.OK Then
                            frmSetup.txtFile.Text = dlgSave.FileName
                            Call SaveSetup()
                        Else
                            bCheck = False
                        End If
                    Else
                        Call SaveSetup()
                    End If

                ElseIf sSaveQ = "Cancel" Then
                    bCheck = False
                End If

            End If

        ElseIf sForm = "Match" Then

            If frmMatch.txtSave.Text = "Yes" Then

                sSaveQ = SaveQuestion()
                If sSaveQ = "Yes" Then
                    If Mid(frmMatch.txtFile.Text, Len(frmMatch.txtFile.Text), 1) = "k" Then
                        dlgSave.Filter = "Table Tennis Files (*.tbts)|*.tbts"
                        If dlgSave.ShowDialog() = DialogResult.OK Then
                            frmMatch.txtFile.Text = dlgSave.FileName
                            Call SaveMatch()
                            ' Both match timers stop once the screen is to be left, whether it was
                            ' saved or not; on Cancel they keep running.
                            frmMatch.Timer1.Enabled = False
                            frmMatch.SaveTimer.Enabled = False
                        Else
                            bCheck = False
                        End If
                    Else
                        Call SaveMatch()
                        frmMatch.Timer1.Enabled = False
                        frmMatch.SaveTimer.Enabled = False

                    End If
                ElseIf sSaveQ = "No" Then
                    frmMatch.Timer1.Enabled = False
                    frmMatch.SaveTimer.Enabled = False
                ElseIf sSaveQ = "Cancel" Then
                    bCheck = False
                End If
            End If

        End If

        Check = bCheck

    End Function

    ''' <summary>
    ''' Maps the three buttons to "Yes", "No" or "Cancel", which covers every reply the box can
    ''' give.
    ''' </summary>
    Private Function SaveQuestion() As String
        Dim result As DialogResult

        result = MessageBox.Show("Save Changes?", "Open", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)

        If result = DialogResult.No Then SaveQuestion = "No"
        If result = DialogResult.Cancel Then SaveQuestion = "Cancel"
        If result = DialogResult.Yes Then SaveQuestion = "Yes"

    End Function

    ''' <summary>
    ''' Any sForm other than "Setup" saves the match screen.
    ''' </summary>
    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click

        If sForm = "Setup" Then
            Call SaveSetup()
        Else
            Call SaveMatch()
        End If

    End Sub

    ''' <summary>
    ''' Saving means setting txtSave to "Now". An empty or backup name first asks for a .tbts name,
    ''' and cancelling that dialog leaves the marker unset.
    ''' </summary>
    Private Sub SaveSetup()
        If frmSetup.txtFile.Text = "" Then
            dlgSave.Filter = "Table Tennis Files (*.tbts)|*.tbts"
            If dlgSave.ShowDialog() = DialogResult.OK Then
                frmSetup.txtFile.Text = dlgSave.FileName
                frmSetup.txtSave.Text = "Now"
            End If
        ElseIf Mid(frmSetup.txtFile.Text, Len(frmSetup.txtFile.Text), 1) = "k" Then

            dlgSave.Filter = "Table Tennis Files (*.tbts)|*.tbts"
            If dlgSave.ShowDialog() = DialogResult.OK Then
                frmSetup.txtFile.Text = dlgSave.FileName
                frmSetup.txtSave.Text = "Now"
            End If

        Else
            frmSetup.txtSave.Text = "Now"
        End If
    End Sub

    ''' <summary>
    ''' Like SaveSetup but with no empty-name case, since match screens here are opened only on a
    ''' file path.
    ''' </summary>
    Private Sub SaveMatch()
        If Mid(frmMatch.txtFile.Text, Len(frmMatch.txtFile.Text), 1) = "k" Then

            dlgSave.Filter = "Table Tennis Files (*.tbts)|*.tbts"
            If dlgSave.ShowDialog() = DialogResult.OK Then
                frmMatch.txtFile.Text = dlgSave.FileName
                frmMatch.txtSave.Text = "Now"
            End If
        Else
            frmMatch.txtSave.Text = "Now"
        End If
    End Sub

    ''' <summary>
    ''' Passes the report path and format to the match screen: "Web" for the first filter and "Word"
    ''' for the second.
    ''' </summary>
    Private Sub mnuExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExport.Click

        dlgSave.Filter = "Web Page (*.html)|*.html|Word Document (*.doc)|*.doc"

        If dlgSave.ShowDialog() = DialogResult.OK Then
            frmMatch.txtReportFile.Text = dlgSave.FileName

            If dlgSave.FilterIndex = 1 Then
                frmMatch.txtExport.Text = "Web"
            Else
                frmMatch.txtExport.Text = "Word"
            End If
        End If

    End Sub

    ''' <summary>
    ''' After confirmation and Check, disables the setup input panel if a setup is shown, covers the
    ''' screen with frmClose and switches the menu to the closed state.
    ''' </summary>
    Private Sub mnuClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuClose.Click
        Dim indicator As DialogResult

        indicator = MessageBox.Show("Close " & sForm & "?", "Close", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

        If indicator = DialogResult.No Then Exit Sub

        If Not Check() Then Exit Sub

        If sForm = "Setup" Then
            frmSetup.pnlInput.Enabled = False
        End If

        frmClose = New Table_Tennis.frmClose
        Controls.Add(frmClose)

        ' Uses sForm before it is reset below, so the caption names the screen being closed.
        frmClose.lblClosing.Text = "Closing " & sForm

        frmClose.BringToFront()
        frmClose.Visible = True

        sForm = "Close"
        SetupCloseMenu()

    End Sub

    ''' <summary>
    ''' The edit and view items act only on the match screen, through txtEdit markers or by focusing
    ''' a zoom picture box.
    ''' </summary>
    Private Sub mnuUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUndo.Click

        frmMatch.txtEdit.Text = "Undo"

    End Sub

    Private Sub mnuEditReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditReport.Click

        frmMatch.txtEdit.Text = "Report"

    End Sub

    Private Sub mnuProtect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProtect.Click

        frmMatch.txtEdit.Text = "Protect"

    End Sub

    Private Sub mnuUnprotect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUnprotect.Click

        frmMatch.txtEdit.Text = "Unprotect"

    End Sub

    Private Sub mnuViewMatch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewMatch.Click

        frmMatch.picZoomOut.Focus()

    End Sub

    Private Sub mnuViewReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewReport.Click
        frmMatch.picZoomIn.Focus()
    End Sub


    ''' <summary>
    ''' ShowDialog blocks until the guide is closed.
    ''' </summary>
    Private Sub mnuGuide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGuide.Click

        Dim nfrmGuide As frmGuide = New frmGuide
        nfrmGuide.ShowDialog()
        nfrmGuide = Nothing
    End Sub

    Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click

        Dim nfrmAbout As frmAbout = New frmAbout
        nfrmAbout.ShowDialog()
        nfrmAbout = Nothing
    End Sub

    ''' <summary>
    ''' The three menu routines match sForm: setup enables Close and Save, match also enables
    ''' Export, Edit and View, and the closed state turns all five off.
    ''' </summary>
    Private Sub SetupSetupMenu()

        mnuClose.Enabled = True
        mnuSave.Enabled = True
        mnuExport.Enabled = False
        mnuEdit.Enabled = False
        mnuView.Enabled = False

    End Sub

    Private Sub SetupMatchMenu()

        mnuClose.Enabled = True
        mnuSave.Enabled = True
        mnuExport.Enabled = True
        mnuEdit.Enabled = True
        mnuView.Enabled = True

    End Sub

    Private Sub SetupCloseMenu()

        mnuClose.Enabled = False
        mnuSave.Enabled = False
        mnuExport.Enabled = False
        mnuEdit.Enabled = False
        mnuView.Enabled = False

    End Sub

End Class
