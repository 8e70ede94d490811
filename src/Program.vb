''' <summary>
''' Starts the program by running the archive editor window until it closes.
''' </summary>
Module Program
    Sub Main()
        Application.Run(New ArchiveEditorForm())
    End Sub
End Module
