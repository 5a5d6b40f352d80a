Namespace Common
    Public Enum ExecResult
        Success
        Fail
    End Enum

    Public Class Debug
        Public Shared Sub myMsg(ByVal message As String, ByVal title As String)
            MessageBox.Show(message, title)
        End Sub
    End Class

    Public Class ConvertData
        ''' <summary>
        ''' One column per public instance property of type, named and typed after it; one row per
        ''' item of list, in list order.
        ''' </summary>
        Public Shared Function toTable(ByVal list As IList, ByVal type As Type) As DataTable
            Dim props = type.GetProperties(Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance)
            Dim nt As New DataTable(type.Name)
            For Each p In props
                nt.Columns.Add(p.Name, p.PropertyType)
            Next
            For Each item In list
                nt.Rows.Add(props.Select(Function(p) p.GetValue(item)).ToArray)
            Next
            Return nt
        End Function
    End Class
End Namespace
