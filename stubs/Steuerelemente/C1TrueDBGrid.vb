' Stand-in (stub) for ComponentOne's C1TrueDBGrid, which no registry here serves:
' a DataGridView shows the bound data; only the members the plug-in calls.
Namespace C1.Win.C1TrueDBGrid

    ''' <summary>
    ''' A DataGridView that raises RowColChange whenever the current cell changes to a cell. Splits
    ''' ignores its index and gives a new Split over the same grid, unlike the real grid, whose
    ''' splits are distinct, indexed objects.
    ''' </summary>
    Public Class C1TrueDBGrid
        Inherits DataGridView

        Public Event RowColChange(ByVal sender As Object, ByVal e As RowColChangeEventArgs)

        Public Property GroupByCaption As String
        Public Property PropBag As String
        Public ReadOnly Property PreviewInfo As New PreviewInfo
        Public ReadOnly Property PrintInfo As New PrintInfo

        Public Sub New()
            AllowUserToAddRows = False ' wie beim Grid: keine leere Zeile zum Anfügen
        End Sub

        Public ReadOnly Property Splits(ByVal index As Integer) As Split
            Get
                Return New Split(Me)
            End Get
        End Property

        Protected Overrides Sub OnCurrentCellChanged(ByVal e As EventArgs)
            MyBase.OnCurrentCellChanged(e)
            If CurrentCell IsNot Nothing Then RaiseEvent RowColChange(Me, New RowColChangeEventArgs)
        End Sub
    End Class

    Public Class RowColChangeEventArgs
        Inherits EventArgs
    End Class

    Public Class Split
        Private grid As C1TrueDBGrid

        Public Sub New(ByVal grid As C1TrueDBGrid)
            Me.grid = grid
        End Sub

        ' the i-th column of the bound table, whether the grid shows it or not
        Public ReadOnly Property DisplayColumns(ByVal index As Integer) As DisplayColumn
            Get
                Dim liste = grid.BindingContext(grid.DataSource, grid.DataMember)
                Return New DisplayColumn(grid, liste.GetItemProperties()(index).Name)
            End Get
        End Property
    End Class

    Public Class DisplayColumn
        Private grid As C1TrueDBGrid
        Private name As String

        Public Sub New(ByVal grid As C1TrueDBGrid, ByVal name As String)
            Me.grid = grid
            Me.name = name
        End Sub

        Public Sub AutoSize()
            For Each spalte As DataGridViewColumn In grid.Columns
                If spalte.DataPropertyName = name Then grid.AutoResizeColumn(spalte.Index)
            Next
        End Sub
    End Class

    Public Class PreviewInfo
        Public Property Location As Point
        Public Property Size As Size
        Public Property ZoomFactor As Double
    End Class

    Public Class PrintInfo
        Public Property PageSettings As Printing.PageSettings
    End Class

End Namespace
