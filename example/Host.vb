' Example host: does the part of the program that loads the plug-in, and no more.
Module Host

    Sub Main()
        Application.Run(New Plugin_ScanToEDOKA.frmScanKorrektur)
    End Sub

End Module
