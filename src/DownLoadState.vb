''' <summary>
''' Small progress window shown while records are read from the meter. The caller sets the bar's
''' Maximum, shows the form and calls setContent once for each record.
''' </summary>
Public Class DownLoadState

    ''' <summary>
    ''' Shows the text and moves the bar one step.
    ''' </summary>
    Public Sub setContent(ByVal content As String)
        Label1.Text = content
        ProgressBar1.PerformStep()
        Me.Refresh()
    End Sub

End Class
