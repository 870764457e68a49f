''' <summary>
''' Reads and decrypts Connection.cfg beside the executable into the shared connection string.
''' </summary>
Public Class DB_Connection

    Public Sub New()
        ConnectionFilename = ApplicationPath() & "Connection.cfg"
        sConnectionstring = DecryptText(IO.File.ReadAllText(ConnectionFilename), "ScanKorrektur")
    End Sub

End Class
