' Lists the rows of STU_XaPhuong joined to their district and area for province 22, grouped in a
' grid, and writes edits and deletions back to the database. The grid opens read-only and shows
' name columns. A double-click or Enter switches it to edit mode with the ID lookup columns.
' Committing a row inserts or updates it and then reloads. Each reload rebinds the data source,
' which fires DataSourceChanged so all groups are expanded again.
Imports DevExpress.XtraGrid.Views

Public Class frmTELVILIO_DM_Xa_phuong_tt

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmTELVILIO_DM_Xa_phuong_tt_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Reload()
    End Sub

    ''' <summary>
    ''' Re-queries and rebinds on every call and ends in read-only view, so refresh, save and delete
    ''' all discard any unsaved grid state.
    ''' </summary>
    Private Sub Reload()
        Dim iStr As String
        iStr = "Select * FROM STU_XaPhuong x " & _
                "JOIN STU_Huyen h ON x.Id_huyen=h.ID_huyen " & _
                "LEFT JOIN STU_KhuVuc kv ON kv.ID_kv= x.ID_kv WHERE(h.ID_tinh = 22) ORDER BY Ten_huyen "
        Dim dt As DataTable = TELVILIO.Machine.UDB.SelectTable(iStr)
        grcDanhSach.DataSource = dt
        ' The district lookup uses the same ID_tinh = 22 filter as the main query, so only
        ' districts of the listed province can be chosen.
        colID_huyen.ColumnEdit = mdlCommon.AddItemLookUpEdit("Select ID_huyen,Ten_huyen FROM STU_Huyen WHERE ID_tinh=22", "")
        colID_kv.ColumnEdit = mdlCommon.AddItemLookUpEdit("Select ID_kv,Ten_kv FROM STU_KhuVuc", "")
        colTenXa.ColumnEdit = mdlCommon.AddRiTextEdit()
        grvDanhSach.OptionsBehavior.Editable = False
        VisableID(False)
    End Sub

    Private Sub grvDanhSach_DataSourceChanged(sender As Object, e As EventArgs) Handles grvDanhSach.DataSourceChanged
        grvDanhSach.ExpandAllGroups()
    End Sub

    Private Sub grvDanhSach_DoubleClick(sender As Object, e As EventArgs) Handles grvDanhSach.DoubleClick
        grvDanhSach.OptionsBehavior.Editable = True
        VisableID(True)
    End Sub

    ''' <summary>
    ''' True shows the editable ID lookup columns and hides the name columns, and false does the
    ''' reverse, so exactly one pair is visible at a time.
    ''' </summary>
    Private Sub VisableID(ByVal bool As Boolean)
        colID_huyen.Visible = bool
        colID_kv.Visible = bool
        colTenhuyen.Visible = Not (bool)
        colKhuVuc.Visible = Not (bool)
        grvDanhSach.OptionsBehavior.Editable = bool
    End Sub


    Private Sub grvDanhSach_RowUpdated(sender As Object, e As Views.Base.RowObjectEventArgs) Handles grvDanhSach.RowUpdated
        Try
            ' The focused row is the row just committed. CShort throws on DBNull or on values
            ' outside -32768..32767, which sends the save to Catch.
            Dim Id_huyen As Integer = CShort(grvDanhSach.GetFocusedDataRow.Item("ID_huyen"))
            Dim Id_kv As Integer = CShort(grvDanhSach.GetFocusedDataRow.Item("ID_kv"))
            Dim Xa_phuong As String = grvDanhSach.GetFocusedDataRow.Item("Xa_phuong").ToString
            Dim ID_xa As Integer = 0
            ' A new row has no numeric ID_xa, so it keeps 0 and is inserted; any other value
            ' updates that row.
            If (IsNumeric(grvDanhSach.GetFocusedDataRow.Item("ID_xa"))) Then
                ID_xa = CShort(grvDanhSach.GetFocusedDataRow.Item("ID_xa"))
            End If
            If ID_xa = 0 Then
                ' Quotes in the name are doubled, so O'Ha becomes N'O''Ha' in the statement.
                Dim iStr As String = "INSERT INTO STU_XaPhuong(Xa_phuong,ID_kv,ID_huyen) VALUES (N'" & Xa_phuong.Replace("'", "''") & "'," & Id_kv & "," & Id_huyen & ")"
                TELVILIO.Machine.UDB.Execute(iStr)
            Else
                Dim iStrU As String = "UPDATE STU_XaPhuong SET Xa_phuong=N'" & Xa_phuong.Replace("'", "''") & "',ID_kv= " & Id_kv & ", ID_huyen=" & Id_huyen & " WHERE ID_xa=" & ID_xa
                TELVILIO.Machine.UDB.Execute(iStrU)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            ' Finally runs after a failed save as well, so the rejected edit is dropped and the
            ' grid returns to read-only.
            Reload()
            VisableID(False)

        End Try

    End Sub

    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        Reload()
    End Sub

    Private Sub grvDanhSach_KeyDown(sender As Object, e As KeyEventArgs) Handles grvDanhSach.KeyDown
        Try
            ' Enter opens edit mode the same way a double-click does.
            If e.KeyCode = Keys.Enter Then
                grvDanhSach.OptionsBehavior.Editable = True
                VisableID(True)

            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnXoa_Click(sender As Object, e As EventArgs) Handles btnXoa.Click
        Try
            ' With no focused row this throws and the Catch skips the delete with a message.
            Dim ID_xa As Integer = grvDanhSach.GetFocusedDataRow.Item("ID_xa")
            If System.Windows.Forms.DialogResult.Yes = System.Windows.Forms.MessageBox.Show("Bạn chắc chắn muốn xóa dữ liệu này ?", "Lưu ý", System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question) Then
                Dim iStr As String = "DELETE STU_XaPhuong WHERE ID_xa=" & ID_xa
                TELVILIO.Machine.UDB.Execute(iStr)
                Reload()
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

End Class
