''' <summary>
''' Animates a closing message, rewrites it as a final status, then exits the application or stops
''' the timer depending on the label text, with iCount counting ticks and selecting each stage.
''' </summary>
Public Class frmClose


    Private iCount As Integer


    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        ' iCount rises by two on these ticks, so starting from 0 a dot is added at counts 0, 2, 4,
        ' 6, 8 and 10, six dots in all.
        If iCount <= 10 Then
            'Add dot to end of Closing label every 200 milliseconds
            lblClosing.Text = lblClosing.Text & "."
            iCount = iCount + 1
        ElseIf iCount = 15 Then

            If Mid(lblClosing.Text, 9, 1) = "A" Then
                lblClosing.Text = "Application Closed"
            End If

            If Mid(lblClosing.Text, 9, 1) = "M" Then
                lblClosing.Text = "Match Closed"
            End If

            If Mid(lblClosing.Text, 9, 1) = "S" Then
                lblClosing.Text = "Setup Closed"
            End If
        ElseIf iCount = 20 Then
            ' The first letter of the rewritten label decides the last step.
            If Mid(lblClosing.Text, 1, 1) = "A" Then
                Application.Exit()
            End If
            If Mid(lblClosing.Text, 1, 1) = "M" Then
                Timer1.Enabled = False
            End If
            If Mid(lblClosing.Text, 1, 1) = "S" Then
                Timer1.Enabled = False
            End If
        End If
        'Increment timer value
        iCount = iCount + 1

    End Sub

End Class
