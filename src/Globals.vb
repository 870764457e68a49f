''' <summary>
''' Holds process-wide connection state and returns the entry assembly's folder with a trailing
''' backslash.
''' </summary>
Module Globals

    Public ConnectionFilename As String
    Public sConnectionstring As String
    Public Mitarbeiternr As Integer

    Public Function ApplicationPath() As String

        Return System.IO.Path.GetDirectoryName(Reflection.Assembly.GetEntryAssembly.Location) & "\"

    End Function

End Module
