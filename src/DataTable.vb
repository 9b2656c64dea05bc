''' <summary>
''' System.Data.DataTable with a default property over its rows, so that the pages can write dt(0)("Column").
''' </summary>
Public Class DataTable
    Inherits System.Data.DataTable

    Default Public ReadOnly Property Item(ByVal index As Integer) As DataRow
        Get
            Return Rows(index)
        End Get
    End Property
End Class
