''' <summary>
''' The start. MainForm is run as its My.Forms default instance, the one every page reads as
''' MainForm.rm.
''' </summary>
Friend Module Program

    <STAThread()> _
    Friend Sub Main()
        Application.EnableVisualStyles()
        Application.Run(MainForm)
    End Sub

End Module
