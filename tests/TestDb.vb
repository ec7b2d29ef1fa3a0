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

    ''' <summary>
    ''' An OleDbCommand of the program's own (the stand-in in stubs/OleDb), whose Parameters the
    ''' GetData methods take. The framework's type of the same name makes it ambiguous here, so it is
    ''' made by name and used late bound.
    ''' </summary>
    Public Function NewCommand() As Object
        Return GetType(GetData).Assembly.CreateInstance("System.Data.OleDb.OleDbCommand")
    End Function

End Module
