''' <summary>
''' Checks the demo guard that runs when the main window is shown. A fresh install opens the window
''' and writes the date file, while a passed date or a missing app-type file shows a message and
''' leaves the window hidden. Each failing case resets through Start, edits the files, then shows a
''' new frmOpen so the check runs again.
''' </summary>
<Collection("Program")>
Public Class DemoCheckTests

    <Fact>
    Sub FreshInstallOpensTheMainWindowAndStartsTheDemo()
        OnUi(Sub()
                 Dim main = Start()
                 Assert.True(main.Visible)
                 Assert.Contains("<Type>Used3366</Type>", File.ReadAllText(AppTypeFile))
                 Assert.True(File.Exists(DateFile))
                 ' With no replies given, Answer still records any message box that opens, so an
                 ' empty list proves the second Show raised none.
                 Dim seen = Answer()
                 main.Show()
                 Assert.Empty(seen)
             End Sub)
    End Sub

    <Fact>
    Sub PassedDateEndsTheDemo()
        OnUi(Sub()
                 Start().Dispose()
                 Dim passed = DateTime.Today.AddDays(-1)
                 Dim written = File.ReadAllText(DateFile)
                 File.WriteAllText(DateFile, written.Replace(written.Split({"<Reg>", "</Reg>"}, StringSplitOptions.None)(1),
                     "58302" & passed.ToString("dd") & "93943" & passed.ToString("MM") & "58499" & passed.Year & "04"))
                 Dim seen = Answer("OK")
                 Dim main As New frmOpen
                 main.Show()
                 Assert.Equal({"Demo has expired"}, seen)
                 Assert.False(main.Visible)
             End Sub)
    End Sub

    <Fact>
    Sub UnreadableDemoFileAsksForReinstall()
        OnUi(Sub()
                 Start().Dispose()
                 File.Delete(AppTypeFile)
                 Dim seen = Answer("OK")
                 Dim main As New frmOpen
                 main.Show()
                 Assert.Equal({"Demo File not valid.  " & vbCrLf & "Please Re-Install."}, seen)
                 Assert.False(main.Visible)
             End Sub)
    End Sub

End Class
