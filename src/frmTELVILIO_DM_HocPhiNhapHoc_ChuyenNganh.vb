' Lists the rows of STU_HocPhiNhapHoc_ChuyenNganh joined to STU_he and STU_chuyenNganh, one row
' per hệ, chuyên ngành and intake year. Reload fills the grid, attaches lookup editors and locks
' it into view mode. A double-click or Enter switches the grid to edit mode, where the ID columns
' replace the name columns. Committing a row runs a delete-then-insert save, and the delete button
' removes the focused row's key after the user confirms. Each save and each confirmed delete ends
' with Reload, which puts the grid back into view mode.
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid

Public Class frmTELVILIO_DM_HocPhiNhapHoc_ChuyenNganh

    Private Sub frmTELVILIO_DM_HocPhiNhapHoc_ChuyenNganh_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Reload()

    End Sub

    ''' <summary>
    ''' The lookup editors are rebuilt on every call. Because the query uses inner joins, rows whose
    ''' hệ or chuyên ngành has no match in those tables are not shown.
    ''' </summary>
    Private Sub Reload()
        Dim str As String = " Select *  FROM STU_HocPhiNhapHoc_ChuyenNganh hp " & _
                        " JOIN STU_he h On h.ID_he= hp.ID_he " & _
                        " JOIN STU_chuyenNganh dt ON dt.ID_chuyen_nganh = hp.ID_chuyen_nganh ORDER BY Nam_tuyen_sinh,h.ID_he"
        Dim dtb As DataTable = Machine.UDB.SelectTable(str)
        grcDanhSach.DataSource = dtb
        colID_he.ColumnEdit = AddItemLookUpEdit("Select ID_he,Ten_he FROM STU_He", "")
        ' The column named colID_kv gets the chuyên ngành lookup and shows Chuyen_nganh against
        ' ID_chuyen_nganh.
        colID_kv.ColumnEdit = AddItemLookUpEdit("Select ID_chuyen_nganh,Chuyen_nganh FROM STU_ChuyenNganh", "")
        colSO_tien.ColumnEdit = AddRiTextEdit()
        colNam_nhap_hoc.ColumnEdit = AddItemLookUpEditNam("Nam_tuyen_sinh", "Năm tuyển sinh")
        grvDanhSach.OptionsBehavior.Editable = False
        Visableid(False)
    End Sub
    ''' <summary>
    ''' True gives edit mode: the lookup ID columns are visible and the grid is editable. False
    ''' gives view mode: colTen_he and colKhuVuc are visible and editing is locked.
    ''' </summary>
    Private Sub Visableid(ByVal bool As Boolean)
        colID_he.Visible = bool
        colID_kv.Visible = bool
        colTen_he.Visible = Not bool
        colKhuVuc.Visible = Not bool
        grvDanhSach.OptionsBehavior.Editable = bool
    End Sub
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        Reload()
    End Sub
    Private Sub grvDanhSach_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grvDanhSach.DoubleClick
        grvDanhSach.OptionsBehavior.Editable = True
        Visableid(True)
    End Sub
    Private Sub grvDanhSach_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grvDanhSach.KeyDown
        Try
            ' Enter unlocks the grid in the same way as a double-click.
            If e.KeyCode = Windows.Forms.Keys.Enter Then

                grvDanhSach.OptionsBehavior.Editable = True

                Visableid(True)

            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub grvDanhSach_InitNewRow(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.InitNewRowEventArgs) Handles grvDanhSach.InitNewRow
        Dim View As GridView = CType(sender, GridView)
        ' A newly added row starts with the current calendar year as its intake year, so the user
        ' only changes it for other years.
        View.SetRowCellValue(e.RowHandle, View.Columns("Nam_tuyen_sinh"), Date.Now.Year)

    End Sub
    ''' <summary>
    ''' Saving replaces the entry keyed by hệ, chuyên ngành and intake year: an edited entry's stored
    ''' key and any stored row for the new key are deleted, then one row is inserted. This keeps one
    ''' rate per key. Errors are shown to the user. The Finally block always reloads and locks the grid.
    ''' </summary>
    Private Sub grvDanhSach_RowUpdated(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles grvDanhSach.RowUpdated
        Try
            ' Values come from the focused row's current version. A null cell makes the Integer
            ' conversion throw before any delete, so the Catch reports the error and nothing is
            ' written.
            Dim ID_he As Integer = grvDanhSach.GetFocusedDataRow("ID_he")
            Dim ID_chuyen_nganh As Integer = grvDanhSach.GetFocusedDataRow("ID_chuyen_nganh")
            Dim Phan_tram_mien_giam As Integer = grvDanhSach.GetFocusedDataRow("Phan_tram_mien_giam")
            Dim Nam_tuyen_sinh As Integer = grvDanhSach.GetFocusedDataRow("Nam_tuyen_sinh")
            Dim dtr As DataRow = grvDanhSach.GetFocusedDataRow()
            ' For example, an edited row whose year changed from 2023 to 2024 deletes the stored
            ' 2023 key. A newly added row has the Added state, so only the delete on the next line
            ' runs for it.
            If dtr.RowState = DataRowState.Modified Then Delete(dtr("ID_he", DataRowVersion.Original), dtr("ID_chuyen_nganh", DataRowVersion.Original), dtr("Nam_tuyen_sinh", DataRowVersion.Original))
            Delete(ID_he, ID_chuyen_nganh, Nam_tuyen_sinh)
            Insert(ID_he, ID_chuyen_nganh, Nam_tuyen_sinh, Phan_tram_mien_giam)
        Catch ex As Exception
            ' The Finally block still reloads, so the rejected edit is dropped from the grid and
            ' the stored data is shown again.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            Reload()
            Visableid(False)
        End Try
    End Sub

    Private Sub Delete(ByVal ID_he As Integer, ByVal ID_chuyen_nganh As Integer, ByVal Nam_tuyen_sinh As Integer)
        ' All parameters are Integer, so the key values are put into the SQL as numbers. Every
        ' stored row that matches all three key parts is removed.
        Dim str As String = "DELETE STU_HocPhiNhapHoc_ChuyenNganh WHERE ID_he=" & ID_he & " AND ID_chuyen_nganh=" & ID_chuyen_nganh & " AND Nam_tuyen_sinh=" & Nam_tuyen_sinh
        Machine.UDB.Execute(str)
    End Sub
    Private Sub Insert(ByVal ID_he As Integer, ByVal ID_chuyen_nganh As Integer, ByVal Nam_tuyen_sinh As Integer, ByVal Phan_tram_mien_giam As Integer)
        ' Only these four columns are written. Any other column of the table is not set by this
        ' statement.
        Dim str As String = "INSERT INTO STU_HocPhiNhapHoc_ChuyenNganh(ID_he,ID_chuyen_nganh,Nam_tuyen_sinh,Phan_tram_mien_giam) VALUES(" & ID_he & "," & ID_chuyen_nganh & "," & Nam_tuyen_sinh & "," & Phan_tram_mien_giam & ")"
        Machine.UDB.Execute(str)
    End Sub

    Private Sub btnXoa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnXoa.Click
        Try
            ' CShort overflows above 32767. The Catch then shows the error and nothing is
            ' deleted.
            Dim ID_he As Integer = CShort(grvDanhSach.GetFocusedDataRow("ID_he"))
            Dim ID_chuyen_nganh As Integer = CShort(grvDanhSach.GetFocusedDataRow("ID_chuyen_nganh"))
            Dim Nam_tuyen_sinh As Integer = CShort(grvDanhSach.GetFocusedDataRow("Nam_tuyen_sinh"))

            ' Choosing No skips both the delete and the reload, so the grid stays as it is.
            If DialogResult.Yes = MessageBox.Show("Bạn chắc chắn muốn xóa dữ liệu này ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then
                Delete(ID_he, ID_chuyen_nganh, Nam_tuyen_sinh)
                Reload()
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' This runs whenever Reload assigns a new DataSource, so each reload expands the groups again
    ''' and refits the column widths.
    ''' </summary>
    Private Sub grvDanhSach_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grvDanhSach.DataSourceChanged
        grvDanhSach.ExpandAllGroups()
        grvDanhSach.BestFitColumns()
    End Sub

End Class
