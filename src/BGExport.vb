''' <summary>
''' Partial class whose constructor only builds its designer-defined components.
''' </summary>
Public Class BGExport

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
