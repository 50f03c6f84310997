''' <summary>
''' Opens the Options dialog twice and checks that only a positive integer becomes the polling
''' timer's interval, and that Cancel keeps the interval already set.
''' </summary>
Public Class OptionsTests

    <Fact>
    Public Sub OptionsSetsThePollingIntervalAndRefusesBadValues()
        Using Form As New Main
            Form.Show()
            Dim Refused As New List(Of String)
            ' The queued call runs inside the dialog's modal loop, so it can drive the dialog
            ' while Options.PerformClick is still blocked; its first entry is the starting Polling
            ' text, 100.
            Form.BeginInvoke(Sub()
                                 Dim Dialog = Application.OpenForms.OfType(Of Options)().Single()
                                 Refused.Add(Dialog.Polling.Text)
                                 For Each Bad In {"0", "-5", "abc"}
                                     Dialog.Polling.Text = Bad
                                     Dialog.AcceptButton.PerformClick()
                                     ' A refused value keeps the dialog open with the error on its
                                     ' status line, so each of the three bad values adds one
                                     ' message.
                                     If Dialog.Visible Then Refused.Add(Dialog.ToolStripStatusLabel1.Text)
                                 Next
                                 Dialog.Polling.Text = "250"
                                 Dialog.AcceptButton.PerformClick()
                             End Sub)
            Form.Options.PerformClick()
            Assert.Equal(250, Form.UpdateTimer.Interval)
            Assert.Equal({"100", "Error: Polling value should be a positive integer", "Error: Polling value should be a positive integer", "Error: Polling value should be a positive integer"}, Refused)

            Form.BeginInvoke(Sub()
                                 Dim Dialog = Application.OpenForms.OfType(Of Options)().Single()
                                 Dialog.Polling.Text = "900"
                                 ' The 900 typed before Cancel must be discarded.
                                 Dialog.CancelButton.PerformClick()
                             End Sub)
            Form.Options.PerformClick()
            Assert.Equal(250, Form.UpdateTimer.Interval)
        End Using
    End Sub

End Class
