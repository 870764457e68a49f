Imports System.Net
Imports System.Net.Sockets
Imports Plugin_ScanToEDOKA

' Test program: runs the tests, ends with "N passed, N failed" and exit code 1 on any failure.
Module Tests
    ''' <summary>
    ''' Pruefen updates both counters, and Main's exit code depends only on fehlgeschlagen.
    ''' </summary>
    Dim bestanden As Integer
    Dim fehlgeschlagen As Integer

    Sub Main()
        Pruefen("Crypto gibt den Text zurück", Function() DecryptText(EncryptText("Data Source=127.0.0.1", "Schluessel"), "Schluessel") = "Data Source=127.0.0.1" _
            AndAlso EncryptText("Data Source=127.0.0.1", "Schluessel") <> "Data Source=127.0.0.1")
        Pruefen("Crypto mit leerem Passwort lässt den Text", Function() EncryptText("abc", "") = "abc" AndAlso DecryptText("abc", "") = "abc")

        ' SQL-Server-Stand-in auf einem freien Port, die Verbindungsdatei neben dem Testprogramm
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim port = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        IO.File.WriteAllText(ApplicationPath() & "Connection.cfg", EncryptText("Data Source=127.0.0.1," & port & ";User ID=scan;Password=scan", "ScanKorrektur"))
        Pruefen("ohne Server meldet das Fenster den Fehler und bleibt leer", Function()
                    Dim gemeldet As Boolean
                    ' The tick runs every 200 ms, also inside the modal loop of a message box
                    ' shown while the form loads. Every open form other than frmScanKorrektur
                    ' counts as the error report and is closed, so Show can return.
                    Dim zu As New Timer With {.Interval = 200, .Enabled = True}
                    AddHandler zu.Tick, Sub()
                                            For Each f In Application.OpenForms.OfType(Of Form)().Where(Function(x) Not TypeOf x Is frmScanKorrektur).ToList()
                                                gemeldet = True
                                                f.Close()
                                            Next
                                        End Sub
                    Dim leer As New frmScanKorrektur
                    leer.Show()
                    zu.Stop()
                    Dim ok = gemeldet AndAlso leer.C1TrueDBGrid1.DataSource Is Nothing
                    leer.Close()
                    Return ok
                End Function)
        SqlClient.SqlConnection.ClearAllPools()

        ' The data folder is found four levels above the test program's base directory, so this
        ' depends on the build output layout.
        Dim daten = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "stubs", "SqlServer", "daten")
        Dim server = Process.Start("mono", """" & AppDomain.CurrentDomain.BaseDirectory & "SqlServerStandIn.exe"" " & port & " """ & daten & """")
        For i = 1 To 100
            Try
                Dim c As New TcpClient("127.0.0.1", port)
                c.Close()
                Exit For
            Catch
                Threading.Thread.Sleep(100)
            End Try
        Next
        ' The tests read the form's current PDF from tmp.pdf in this folder, so the folder must
        ' exist before the form loads a scan.
        IO.Directory.CreateDirectory("h:/tssettings/edoka")

        Dim frm As New frmScanKorrektur
        frm.Show()
        ' Lets the shown form handle its pending messages, which fills the grid before the first
        ' check.
        Application.DoEvents()
        Pruefen("die Liste hält genau die zwei Scans des eingestellten Benutzers", Function()
                    Dim tabelle = CType(frm.C1TrueDBGrid1.DataSource, DataSet).Tables(frm.C1TrueDBGrid1.DataMember)
                    Return tabelle.Rows.Count = 2 AndAlso tabelle.Rows(0)("ScanID") = "3" AndAlso tabelle.Rows(1)("ScanID") = "4"
                End Function)
        Pruefen("der gewählte zweite Scan zeigt seinen Barcode, Partner und PDF", Function()
                    ' Setting CurrentCell goes through OnCurrentCellChanged in the grid stub,
                    ' which raises RowColChange for the form.
                    frm.C1TrueDBGrid1.CurrentCell = frm.C1TrueDBGrid1.Rows(1).Cells(0)
                    Return frm.txtbarcode.Text = "100004" AndAlso frm.txtnrpar00.Text = "5814" AndAlso
                        IO.File.ReadAllBytes("h:\tssettings\edoka\tmp.pdf").SequenceEqual(IO.File.ReadAllBytes(IO.Path.Combine(daten, "scan4.pdf")))
                End Function)
        ' Scan 3's PDF is shorter than scan 4's, so this checks that tmp.pdf is replaced whole;
        ' bytes of scan4.pdf left beyond scan 3's length would make SequenceEqual fail.
        Pruefen("zurück zum ersten Scan zeigt wieder sein eigenes, kürzeres PDF", Function()
                    frm.C1TrueDBGrid1.CurrentCell = frm.C1TrueDBGrid1.Rows(0).Cells(0)
                    Return IO.File.ReadAllBytes("h:\tssettings\edoka\tmp.pdf").SequenceEqual(IO.File.ReadAllBytes(IO.Path.Combine(daten, "scan3.pdf")))
                End Function)
        ' After the descending sort, grid row 0 is scan 4, while the table's row 0 is still scan
        ' 3, so a form that read the table by grid row index would show scan 3's barcode.
        Pruefen("nach dem Sortieren zeigt der gewählte Scan seine eigenen Daten", Function()
                    frm.C1TrueDBGrid1.Sort(frm.C1TrueDBGrid1.Columns("ScanID"), System.ComponentModel.ListSortDirection.Descending)
                    frm.C1TrueDBGrid1.CurrentCell = frm.C1TrueDBGrid1.Rows(0).Cells(0)
                    Return frm.txtbarcode.Text = "100004"
                End Function)
        Pruefen("Datei > Schliessen schliesst das Fenster", Function()
                    frm.SchliessenToolStripMenuItem.PerformClick()
                    Return frm.IsDisposed
                End Function)
        server.Kill()

        Console.WriteLine(bestanden & " passed, " & fehlgeschlagen & " failed")
        ' Environment.Exit ends the process even though the form's message loop and other threads
        ' may still be alive.
        Environment.Exit(If(fehlgeschlagen = 0, 0, 1))
    End Sub

    Sub Pruefen(ByVal name As String, ByVal test As Func(Of Boolean))
        Dim ok As Boolean
        Try
            ' An exception thrown by a test is printed and leaves ok False, so it counts as a
            ' failure.
            ok = test()
        Catch ex As Exception
            Console.WriteLine(ex.ToString)
        End Try
        If ok Then bestanden += 1 Else fehlgeschlagen += 1
        Console.WriteLine(If(ok, "ok    ", "FEHLER ") & name)
    End Sub

End Module
