Imports DevExpress.XtraEditors.Repository
Imports TELVILIO.Machine

''' <summary>The background colours and the combo and grid editor helpers that the screens share.</summary>
Module mdlCommon
    Public gBgColor1 As Color = Color.White
    Public gBgColor2 As Color = Color.LightSteelBlue

    ''' <summary>Only the columns that a screen adds are shown.</summary>
    Public Sub SetUpDataGridView(ByVal grid As DataGridView)
        grid.AutoGenerateColumns = False
    End Sub

    ''' <summary>The first column is the value, the second the text.</summary>
    Public Sub FillCombo(ByVal combo As ComboBox, ByVal table As DataTable)
        combo.ValueMember = table.Columns(0).ColumnName
        combo.DisplayMember = table.Columns(1).ColumnName
        combo.DataSource = table
    End Sub

    Public Sub FillComboHocky(ByVal combo As ComboBox)
        Dim table = NewTable(GetType(Integer))
        For hocKy = 1 To 3
            table.Rows.Add(hocKy, hocKy.ToString())
        Next
        FillCombo(combo, table)
    End Sub

    ''' <summary>School years by their first year, which is both the value and the text.</summary>
    Public Sub FillComboNamhoc(ByVal combo As ComboBox)
        Dim table = NewTable(GetType(String))
        For Each year As Integer In Years()
            table.Rows.Add(year.ToString(), year.ToString())
        Next
        FillCombo(combo, table)
    End Sub

    ''' <summary>The first column of the rows of sql is stored, the second shown.</summary>
    Public Function AddItemLookUpEdit(ByVal sql As String, ByVal x As String) As RepositoryItemLookUpEdit
        Dim table = UDB.SelectTable(sql)
        Return New RepositoryItemLookUpEdit With {.DataSource = table, .ValueMember = table.Columns(0).ColumnName, .DisplayMember = table.Columns(1).ColumnName}
    End Function

    ''' <summary>Intake years, stored and shown as the year.</summary>
    Public Function AddItemLookUpEditNam(ByVal fieldName As String, ByVal caption As String) As RepositoryItemLookUpEdit
        Dim table As New DataTable
        table.Columns.Add(fieldName, GetType(Integer)).Caption = caption
        For Each year As Integer In Years()
            table.Rows.Add(year)
        Next
        Return New RepositoryItemLookUpEdit With {.DataSource = table, .ValueMember = fieldName, .DisplayMember = fieldName}
    End Function

    Public Function AddRiTextEdit() As RepositoryItemTextEdit
        Return New RepositoryItemTextEdit
    End Function

    Private Function NewTable(ByVal valueType As Type) As DataTable
        Dim table As New DataTable
        table.Columns.Add("Value", valueType)
        table.Columns.Add("Text", GetType(String))
        Return table
    End Function

    Private Function Years() As IEnumerable(Of Integer)
        Return Enumerable.Range(Date.Now.Year - 5, 7)
    End Function
End Module
