' Stand-in (stub) for SQL Server: speaks just enough TDS 7.4 to SqlClient to answer the one call
' the plug-in makes, dbo.sp_scan_korrektur with @fnkt = 1, from daten/scans.tsv (tab-separated,
' first line the column names; Daten and xml name files beside it). Logins are taken as they come.
' Start: SqlServerStandIn.exe <port> <data folder>
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Module SqlServerStandIn
    ' Sortierung Latin1_General_CI_AS (Codepage 1252)
    ReadOnly Sortierung As Byte() = {9, 4, &HD0, 0, &H34}

    Sub Main(ByVal args As String())
        Dim listener As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        listener.Start()
        Do
            Dim client = listener.AcceptTcpClient()
            Dim t As New Threading.Thread(Sub() Bedienen(client.GetStream(), args(1)))
            t.Start()
        Loop
    End Sub

    Sub Bedienen(ByVal s As IO.Stream, ByVal ordner As String)
        Dim typ As Byte
        Do
            Dim anfrage = Lesen(s, typ)
            If anfrage Is Nothing Then Exit Do
            ' Any other message type, such as a plain SQL batch, gets no reply at all, unlike SQL
            ' Server, which answers each request.
            Select Case typ
                Case &H12 ' PRELOGIN: Version, Verschlüsselung nicht unterstützt
                    Senden(s, New Byte() {0, 0, 11, 0, 6, 1, 0, 17, 0, 1, &HFF, 14, 0, 0, 0, 0, 0, 2})
                Case &H10 ' LOGIN7: ENVCHANGE Sortierung, LOGINACK, DONE
                    Dim w As New IO.BinaryWriter(New IO.MemoryStream)
                    w.Write(New Byte() {&HE3, 8, 0, 7, 5}) : w.Write(Sortierung) : w.Write(CByte(0))
                    w.Write(New Byte() {&HAD, 10, 0, 1, &H74, 0, 0, 4, 0, 14, 0, 0, 0})
                    Fertig(w, &HFD, 0, 0)
                    Senden(s, CType(w.BaseStream, IO.MemoryStream).ToArray())
                Case 3 ' RPC
                    Senden(s, Prozedur(anfrage, ordner))
            End Select
        Loop
        s.Close()
    End Sub

    Function Prozedur(ByVal d As Byte(), ByVal ordner As String) As Byte()
        Dim p = BitConverter.ToInt32(d, 0) ' ALL_HEADERS
        Dim n = BitConverter.ToUInt16(d, p)
        Dim name = Encoding.Unicode.GetString(d, p + 2, n * 2)
        p += n * 2 + 4
        Dim parameter As New Dictionary(Of String, String)
        While p < d.Length ' Name, Status, VarChar mit Länge und Sortierung, Wert
            n = d(p)
            Dim pname = Encoding.Unicode.GetString(d, p + 1, n * 2)
            p += n * 2 + 10
            n = BitConverter.ToUInt16(d, p)
            parameter(pname) = Encoding.GetEncoding(1252).GetString(d, p + 2, n)
            p += n + 2
        End While

        Dim w As New IO.BinaryWriter(New IO.MemoryStream)
        If name.ToLower() <> "dbo.sp_scan_korrektur" OrElse parameter("@fnkt") <> "1" Then
            Dim text = Encoding.Unicode.GetBytes("Der Stand-in kennt nur dbo.sp_scan_korrektur mit @fnkt = 1.")
            w.Write(CByte(&HAA)) : w.Write(CShort(text.Length + 14)) : w.Write(2812) : w.Write(New Byte() {1, 16})
            w.Write(CShort(text.Length \ 2)) : w.Write(text) : w.Write(New Byte() {0, 0, 0, 0, 0, 0})
            Fertig(w, &HFE, 2, 0)
        Else
            Dim zeilen = IO.File.ReadAllLines(IO.Path.Combine(ordner, "scans.tsv"))
            Dim spalten = zeilen(0).Split(vbTab)
            w.Write(CByte(&H81)) : w.Write(CShort(spalten.Length))
            For Each spalte In spalten ' varbinary(max) für Daten, sonst nvarchar(max)
                w.Write(0) : w.Write(CShort(1))
                If spalte = "Daten" Then
                    w.Write(New Byte() {&HA5, &HFF, &HFF})
                Else
                    w.Write(New Byte() {&HE7, &HFF, &HFF}) : w.Write(Sortierung)
                End If
                w.Write(CByte(spalte.Length)) : w.Write(Encoding.Unicode.GetBytes(spalte))
            Next
            Dim anzahl = 0
            Dim benutzer = Array.IndexOf(spalten, "Benutzer")
            For Each zeile In zeilen.Skip(1)
                Dim werte = zeile.Split(vbTab)
                If werte(benutzer) <> parameter("@user") Then Continue For
                w.Write(CByte(&HD1))
                For i = 0 To spalten.Length - 1
                    Dim b As Byte()
                    If spalten(i) = "Daten" Then
                        b = IO.File.ReadAllBytes(IO.Path.Combine(ordner, werte(i)))
                    ElseIf spalten(i) = "xml" Then
                        b = Encoding.Unicode.GetBytes(IO.File.ReadAllText(IO.Path.Combine(ordner, werte(i))))
                    Else
                        b = Encoding.Unicode.GetBytes(werte(i))
                    End If
                    w.Write(CLng(b.Length)) ' PLP: Gesamtlänge, ein Stück, Ende
                    If b.Length > 0 Then w.Write(b.Length) : w.Write(b)
                    w.Write(0)
                Next
                anzahl += 1
            Next
            Fertig(w, &HFE, &H10, anzahl)
        End If
        Return CType(w.BaseStream, IO.MemoryStream).ToArray()
    End Function

    Sub Fertig(ByVal w As IO.BinaryWriter, ByVal token As Byte, ByVal status As Short, ByVal anzahl As Long)
        w.Write(token) : w.Write(status) : w.Write(CShort(0)) : w.Write(anzahl)
    End Sub

    Function Lesen(ByVal s As IO.Stream, ByRef typ As Byte) As Byte()
        Dim ms As New IO.MemoryStream
        Dim kopf(7) As Byte
        Do
            If Not Voll(s, kopf) Then Return Nothing
            typ = kopf(0)
            Dim teil(kopf(2) * 256 + kopf(3) - 9) As Byte
            If Not Voll(s, teil) Then Return Nothing
            ms.Write(teil, 0, teil.Length)
        Loop Until (kopf(1) And 1) = 1
        Return ms.ToArray()
    End Function

    Function Voll(ByVal s As IO.Stream, ByVal b As Byte()) As Boolean
        Dim n = 0
        While n < b.Length
            Dim r = s.Read(b, n, b.Length - n)
            If r = 0 Then Return False
            n += r
        End While
        Return True
    End Function

    Sub Senden(ByVal s As IO.Stream, ByVal daten As Byte())
        Dim pos = 0
        Dim letztes As Boolean
        Do
            Dim n = Math.Min(4088, daten.Length - pos)
            letztes = pos + n = daten.Length
            s.Write(New Byte() {4, If(letztes, 1, 0), (n + 8) >> 8, (n + 8) And 255, 0, 0, 1, 0}, 0, 8)
            s.Write(daten, pos, n)
            pos += n
        Loop Until letztes
    End Sub

End Module
