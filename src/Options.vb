''' <summary>
''' Edits a polling value: the caller sets PollingValue before showing the form, Load copies it into
''' the text box, and OK writes it back only when the text is a positive integer, then closes with
''' DialogResult.OK.
''' </summary>
Public Class Options

    Public PollingValue As Integer

    Private Sub FormOptions_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ToolStripStatusLabel1.Text = ""
        Polling.Text = PollingValue
    End Sub

    Private Sub OK_Click(sender As Object, e As EventArgs) Handles OK.Click
        Dim Value As Integer

        If Not Integer.TryParse(Polling.Text, Value) Then
            ToolStripStatusLabel1.Text = "Error: Polling value should be a positive integer"
            Exit Sub
        End If
        ' Text such as "0" or "-5" parses but stops here, so the dialog stays open and
        ' PollingValue keeps its old value.
        If Value <= 0 Then
            ToolStripStatusLabel1.Text = "Error: Polling value should be a positive integer"
            Exit Sub
        End If
        PollingValue = Value
        DialogResult = DialogResult.OK
        Close()
    End Sub

End Class
