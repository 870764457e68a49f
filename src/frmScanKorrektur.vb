''' <summary>
''' Shows the scan records returned for the configured user in a grid. Whenever the current row
''' changes, it previews that row's PDF and fills two text boxes from its XML. Both are passed
''' through fixed temporary files on the H: drive, which each row change deletes and rewrites.
''' </summary>
Public Class frmScanKorrektur
    Dim db_conn As New DB_Connection
    Dim dbd As New DB

    Private Sub SchliessenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SchliessenToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub frmScanKorrektur_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The user name comes from the Benutzer app setting; if loading fails, the grid stays
        ' unbound.
        If Not dbd.Get_Data(System.Configuration.ConfigurationManager.AppSettings("Benutzer")) Then Exit Sub

        Me.C1TrueDBGrid1.DataSource = dbd.dsDaten
        Me.C1TrueDBGrid1.DataMember = dbd.dsDaten.Tables(0).TableName
        ' Assumes the result has at least seven columns; fewer would throw here.
        Me.C1TrueDBGrid1.Splits(0).DisplayColumns(0).AutoSize()
        Me.C1TrueDBGrid1.Splits(0).DisplayColumns(1).AutoSize()
        Me.C1TrueDBGrid1.Splits(0).DisplayColumns(2).AutoSize()
        Me.C1TrueDBGrid1.Splits(0).DisplayColumns(3).AutoSize()
        Me.C1TrueDBGrid1.Splits(0).DisplayColumns(4).AutoSize()
        Me.C1TrueDBGrid1.Splits(0).DisplayColumns(5).AutoSize()
        Me.C1TrueDBGrid1.Splits(0).DisplayColumns(6).AutoSize()

    End Sub

    Private Sub C1TrueDBGrid1_RowColChange(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles C1TrueDBGrid1.RowColChange

        Dim bByte As Byte()
        Dim lUpperBound As Long
        Dim w_Fstream As System.IO.FileStream

        Try
            ' A failed delete is ignored, for example while the viewer still holds the PDF, and
            ' the later Create write may then fail.
            If System.IO.File.Exists("h:\tssettings\edoka\tmp.pdf") Then
                Try
                    System.IO.File.Delete("h:\tssettings\edoka\tmp.pdf")
                    System.IO.File.Delete("h:\tssettings\edoka\tmp.xml")
                Catch
                End Try
            End If

            With CType(Me.BindingContext(Me.C1TrueDBGrid1.DataSource, Me.C1TrueDBGrid1.DataMember).Current, DataRowView)
                'Hier wird auf Spalte "BLOB" des Datasets referenziert
                bByte = CType(.Item("Daten"), Byte())
                'Bestimmung der Aufzeichnungsgröße
                lUpperBound = UBound(bByte)

                'Erzeugung des File-Streams
                w_Fstream = New IO.FileStream("h:\tssettings\edoka\tmp.pdf", IO.FileMode.Create, IO.FileAccess.Write)
                'Schreibvorgang in den Stream
                w_Fstream.Write(bByte, 0, CType(lUpperBound + 1, Int32))
                'Schließen des Streams
                w_Fstream.Close()
                'Freigabe aus dem Speicher
                w_Fstream = Nothing

                PdfViewerControl1.Load("h:\tssettings\edoka\tmp.pdf")

                Dim r As System.IO.TextWriter = New System.IO.StreamWriter("h:\tssettings\edoka\tmp.xml")
                ' Writes the XML column to disk so that DataSet.ReadXml can infer a table from it.
                r.WriteLine(.Item("xml"))
                r.Flush()
                r.Close()
                r = Nothing

                Dim ds As New DataSet
                ds.ReadXml("h:\tssettings\edoka\tmp.xml")

                ' Only the first row of the first inferred table is read; a missing Partnernr or
                ' Barcodeid throws and is shown in the message box.
                Me.txtnrpar00.Text = ds.Tables(0).Rows(0).Item("Partnernr")
                Me.txtbarcode.Text = ds.Tables(0).Rows(0).Item("Barcodeid")
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Closes the stream only if an exception struck between creating and closing it.
            If Not w_Fstream Is Nothing Then w_Fstream.Close()
        End Try
    End Sub

    Private Sub txtnrpar00_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtnrpar00.VisibleChanged, Label1.VisibleChanged

    End Sub
End Class
