' Stand-in for Telerik UI for WinForms (Telerik.WinControls.Data): sort and group descriptors. The grid
' sorts its bound rows by the group fields, then by the sort fields.
Namespace Telerik.WinControls.Data

    Public Class SortDescriptor
        Public Property PropertyName As String
    End Class

    Public Class GroupDescriptor
        Public ReadOnly Property GroupNames As New SortDescriptorCollection()
    End Class

    Public Class SortDescriptorCollection
        Inherits List(Of SortDescriptor)
    End Class

    Public Class GroupDescriptorCollection
        Inherits List(Of GroupDescriptor)
    End Class

End Namespace
