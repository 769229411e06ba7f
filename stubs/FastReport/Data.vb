' Stand-in for FastReport.Data: the report dictionary (parameters, data sources, connections) as the program reaches it.
Namespace FastReport.Data

    Public Class Parameter
        Public Property Name As String
        Public Property Value As Object
    End Class

    Public Class ParameterCollection
        Inherits List(Of Parameter)
    End Class

    ' A data source: a table the program registers, or a query the template runs through its connection.
    Public Class DataSourceBase
        Public Property Enabled As Boolean
        Friend Name As String
        Friend Table As DataTable
        Friend Query As XElement
    End Class

    Public Class DataConnectionBase
        Public Property ConnectionString As String = ""
        Public Property ConnectionStringExpression As String = ""
        Public Property CommandTimeout As Integer = 30
        Friend ReadOnly Sources As New List(Of DataSourceBase)
    End Class

    Public Class ConnectionCollection
        Inherits List(Of DataConnectionBase)
    End Class

    Public Class Dictionary
        Public ReadOnly Property Connections As New ConnectionCollection
        Friend ReadOnly DataSources As New List(Of DataSourceBase)
        Friend ReadOnly Relations As New List(Of XElement)
        Friend ReadOnly Totals As New List(Of XElement)
    End Class

End Namespace
