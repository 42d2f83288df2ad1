''' <summary>
''' Cancel closes with DialogResult.Abort, not Cancel, so callers should test for OK.
''' </summary>
Partial Public Class Export

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'Fügen Sie Initialisierungen nach dem Aufruf InitializeComponent() hinzu

    End Sub

End Class
