' Stand-in (stub) for Syncfusion's PdfViewerControl, which needs a paid licence key: it renders
' no PDF; Load reads the file and shows what it loaded, its name and size.
Namespace Syncfusion.Windows.Forms.PdfViewer

    Public Enum ZoomMode
        [Default]
    End Enum

    Public Class PdfViewerControl
        Inherits Label

        Public Property EnableNotificationBar As Boolean
        Public Property IsBookmarkEnabled As Boolean
        Public Property PageBorderThickness As Integer
        Public Property PrinterSettings As Syncfusion.Windows.PdfViewer.PdfViewerPrinterSettings
        Public Property ScrollDisplacementValue As Integer
        Public Property ShowHorizontalScrollBar As Boolean
        Public Property ShowToolBar As Boolean
        Public Property ShowVerticalScrollBar As Boolean
        Public Property ZoomMode As ZoomMode

        Public Sub Load(ByVal path As String)
            Text = path & " (" & IO.File.ReadAllBytes(path).Length & " Bytes)"
        End Sub
    End Class

End Namespace

Namespace Syncfusion.Windows.PdfViewer

    Public Class PdfViewerPrinterSettings
        Public Property PrintLocation As PointF
    End Class

End Namespace
