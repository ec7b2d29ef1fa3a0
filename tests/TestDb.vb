<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The tests' database: the program's own, made from src/TeldalorData/Result.sql in the test
''' output folder by the build. Reset empties the user tables and points the program's relative
''' database path at that folder.
''' </summary>
Public Module TestDb

    Public Sub Reset()
        IO.Directory.SetCurrentDirectory(AppDomain.CurrentDomain.BaseDirectory)
        MainForm.OriginalCulture = New Globalization.CultureInfo("en-US")
        Threading.Thread.CurrentThread.CurrentCulture = MainForm.OriginalCulture
        Dim db As New DBAccess_OleDB("TeldalorData\Result.teldalor")
        For Each table As String In {"MResult", "UserProfile", "UserSystemSet"}
            db.ExecuteCmd("delete from " & table)
        Next
    End Sub

End Module
