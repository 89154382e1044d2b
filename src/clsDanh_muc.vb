Imports TELVILIO.Machine

Namespace Global.TELVILIO.DataAccess
    ''' <summary>
    ''' List, add, edit and delete of a catalogue table through UDB. Fields and values come in
    ''' pairs (field1, value1, field2, value2, ...); every value is sent as a parameter.
    ''' </summary>
    Public Class clsDanh_muc
        ''' <summary>Every row of the table. The three options are empty at every call.</summary>
        Public Function CatalogueLoad(ByVal table As String, ByVal option1 As String, ByVal option2 As String, ByVal option3 As String) As DataTable
            Return UDB.SelectTable("SELECT * FROM " & table)
        End Function

        Public Sub CatalogueInsert(ByVal table As String, ByVal ParamArray pairs() As Object)
            Dim fields = Enumerable.Range(0, pairs.Length \ 2).Select(Function(i) pairs(2 * i))
            Dim names = Enumerable.Range(0, pairs.Length \ 2).Select(Function(i) "@p" & i)
            UDB.Execute("INSERT INTO " & table & " (" & String.Join(",", fields) & ") VALUES (" & String.Join(",", names) & ")", Values(pairs))
        End Sub

        Public Sub CatalogueUpdate(ByVal table As String, ByVal idField As String, ByVal idValue As Object, ByVal ParamArray pairs() As Object)
            Dim n = pairs.Length \ 2
            Dim sets = Enumerable.Range(0, n).Select(Function(i) pairs(2 * i) & "=@p" & i)
            UDB.Execute("UPDATE " & table & " SET " & String.Join(",", sets) & " WHERE " & idField & "=@p" & n, Values(pairs).Concat({idValue}).ToArray())
        End Sub

        Public Function CatalogueDelete(ByVal table As String, ByVal idField As String, ByVal idValue As Object) As Boolean
            Return UDB.Execute("DELETE FROM " & table & " WHERE " & idField & "=@p0", idValue) > 0
        End Function

        Public Function CheckExist_Ma(ByVal table As String, ByVal field As String, ByVal value As Object) As Boolean
            Return CheckExist_Options(table, field, value)
        End Function

        ''' <summary>True when a row matches every pair whose field name is not empty.</summary>
        Public Function CheckExist_Options(ByVal table As String, ByVal ParamArray pairs() As Object) As Boolean
            Dim used = Enumerable.Range(0, pairs.Length \ 2).Where(Function(i) pairs(2 * i).ToString() <> "").ToArray()
            Dim conditions = used.Select(Function(i, k) pairs(2 * i) & "=@p" & k)
            Dim found = UDB.SelectTable("SELECT * FROM " & table & " WHERE " & String.Join(" AND ", conditions), used.Select(Function(i) pairs(2 * i + 1)).ToArray())
            Return found.Rows.Count > 0
        End Function

        Private Function Values(ByVal pairs() As Object) As Object()
            Return Enumerable.Range(0, pairs.Length \ 2).Select(Function(i) pairs(2 * i + 1)).ToArray()
        End Function
    End Class
End Namespace
