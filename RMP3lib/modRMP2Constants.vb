''' <summary>
''' Holds the events file path and the owner's shared file name, both set at startup.
''' </summary>
Module modRMP2Constants

    Public DBFilename As String
    Public SharedFileNoPath As String

End Module
