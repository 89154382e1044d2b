' Lists the rows of STU_HocPhiNhapHoc_TrinhDoTN with their programme and level names, read-only
' until a double-click or Enter switches the grid to an editable view that shows the ID lookup
' columns instead of the names. A committed row edit is saved by deleting and then inserting rows.
' The delete button removes the focused row's key after a confirmation. Saving and deleting both
' end in Reload, which rebinds fresh data, rebuilds the column editors and returns the grid to its
' read-only name view.
Imports TELVILIO.Machine

Public Class frmTELVILIO_DM_HocPhiNhapHoc_TrinhDoTN

    Private Sub frmTELVILIO_DM_HocPhiNhapHoc_TrinhDoTN_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Reload()
    End Sub

#Region "Reload"

    ''' <summary>
    ''' Inner joins drop any row whose ID_he or ID_trinh_do has no match in STU_he or
    ''' STU_TrinhDoDaoTao. Rows are ordered by year, then by programme ID.
    ''' </summary>
    Private Sub Reload()
        Dim sTruyvan As String
        sTruyvan = " Select *  FROM STU_HocPhiNhapHoc_TrinhDoTN hp " & _
                    " JOIN STU_he h On h.ID_he= hp.ID_he " & _
                    " JOIN STU_TrinhDoDaoTao dt ON dt.ID_trinh_do = hp.ID_trinh_do ORDER BY Nam_tuyen_sinh,h.ID_he"
        Dim dt As DataTable = UDB.SelectTable(sTruyvan)
        grcDanhSach.DataSource = dt

        colID_he.ColumnEdit = AddItemLookUpEdit("Select ID_he,Ten_he FROM STU_He", "")
        ' colID_kv gets the training-level lookup, so its editor lists ID_trinh_do values with
        ' Ten_trinh_do.
        colID_kv.ColumnEdit = AddItemLookUpEdit("Select ID_trinh_do,Ten_trinh_do FROM STU_TrinhDoDaoTao", "")
        colSO_tien.ColumnEdit = AddRiTextEdit()
        colNam_nhap_hoc.ColumnEdit = AddItemLookUpEditNam("Nam_tuyen_sinh", "Năm tuyển sinh")
        grvDanhSach.OptionsBehavior.Editable = False
        VisableID(False)
    End Sub
    ''' <summary>
    ''' The two ID columns and the two name columns always have opposite visibility, and the grid is
    ''' editable exactly when the IDs are shown.
    ''' </summary>
    Private Sub VisableID(ByVal bool As Boolean)
        colID_he.Visible = bool
        colID_kv.Visible = bool
        colTen_he.Visible = Not bool
        colKhuVuc.Visible = Not bool
        grvDanhSach.OptionsBehavior.Editable = bool
    End Sub

#End Region

#Region "Tool"

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        Reload()
    End Sub

#End Region

#Region "grvDanhSach"

    Private Sub grvDanhSach_DoubleClick(sender As Object, e As EventArgs) Handles grvDanhSach.DoubleClick
        grvDanhSach.OptionsBehavior.Editable = True
        VisableID(True)
    End Sub
    Private Sub grvDanhSach_KeyDown(sender As Object, e As KeyEventArgs) Handles grvDanhSach.KeyDown
        Try
            ' Only Enter switches to edit mode, and any exception here is swallowed without a
            ' message.
            If e.KeyCode = Keys.Enter Then
                grvDanhSach.OptionsBehavior.Editable = True
                VisableID(True)
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub grvDanhSach_InitNewRow(sender As Object, e As DevExpress.XtraGrid.Views.Grid.InitNewRowEventArgs) Handles grvDanhSach.InitNewRow
        Dim View As DevExpress.XtraGrid.Views.Grid.GridView = sender
        ' A new row starts with the current calendar year as its enrolment year.
        View.SetRowCellValue(e.RowHandle, View.Columns("Nam_tuyen_sinh"), DateTime.Now.Year)
    End Sub

    ''' <summary>
    ''' Saves an edit as a delete of the row's stored key and of the new programme, level and year
    ''' key, then an insert, so that key ends with exactly one row. The Finally block reloads and
    ''' returns to the read-only name view even when saving fails.
    ''' </summary>
    Private Sub grvDanhSach_RowUpdated(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles grvDanhSach.RowUpdated
        Try
            ' Each value is converted to Integer, so an empty cell, such as Phan_tram_mien_giam on
            ' a new row, throws. The Catch shows the error and the Finally reload discards the
            ' edit.
            Dim ID_he As Integer = grvDanhSach.GetFocusedDataRow.Item("ID_he")
            Dim ID_trinh_do As Integer = grvDanhSach.GetFocusedDataRow.Item("ID_trinh_do")
            Dim Phan_tram_mien_giam As Integer = grvDanhSach.GetFocusedDataRow.Item("Phan_tram_mien_giam")
            Dim Nam_tuyen_sinh As Integer = grvDanhSach.GetFocusedDataRow.Item("Nam_tuyen_sinh")
            Dim dr As DataRow = grvDanhSach.GetFocusedDataRow
            ' An added row has no original version, so only the new key is cleared. For example,
            ' moving row (1, 2, 2023) to 2024 deletes (1, 2, 2023) and (1, 2, 2024), then inserts
            ' (1, 2, 2024, percent).
            If dr.RowState = DataRowState.Modified Then Delete(dr("ID_he", DataRowVersion.Original), dr("ID_trinh_do", DataRowVersion.Original), dr("Nam_tuyen_sinh", DataRowVersion.Original))
            Delete(ID_he, ID_trinh_do, Nam_tuyen_sinh)
            Insert(ID_he, ID_trinh_do, Nam_tuyen_sinh, Phan_tram_mien_giam)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            Reload()
            VisableID(False)
        End Try
    End Sub

#End Region

#Region "Delete_Insert"
    Private Sub Delete(ID_he As Integer, ID_trinh_do As Integer, Nam_tuyen_sinh As Integer)
        ' The match is on all three key columns, so this removes every row with that programme,
        ' level and year.
        Dim sTruyvan = "DELETE STU_HocPhiNhapHoc_TrinhDoTN WHERE ID_he=" & ID_he & " AND ID_trinh_do=" & ID_trinh_do & " AND Nam_tuyen_sinh=" & Nam_tuyen_sinh
        UDB.Execute(sTruyvan)
    End Sub

    Private Sub Insert(ID_he As Integer, ID_trinh_do As Integer, Nam_tuyen_sinh As Integer, Phan_tram_mien_giam As Integer)
        ' Only these four columns are written.
        Dim sTruyvan = "INSERT INTO STU_HocPhiNhapHoc_TrinhDoTN(ID_he,ID_trinh_do,Nam_tuyen_sinh,Phan_tram_mien_giam) VALUES(" & ID_he & "," & ID_trinh_do & "," & Nam_tuyen_sinh & "," & Phan_tram_mien_giam & ")"
        UDB.Execute(sTruyvan)
    End Sub

#End Region

    Private Sub btnXoa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnXoa.Click
        Try
            ' Read as Int16, so a value above 32767 throws. The Catch then deletes nothing and
            ' shows the error.
            Dim ID_he As Int16 = grvDanhSach.GetFocusedDataRow.Item("ID_he")
            Dim ID_trinh_do As Int16 = grvDanhSach.GetFocusedDataRow.Item("ID_trinh_do")
            Dim Nam_tuyen_sinh As Int16 = grvDanhSach.GetFocusedDataRow.Item("Nam_tuyen_sinh")
            ' Deletion and the reload happen only on Yes. No leaves the grid as it is.
            If DialogResult.Yes = MessageBox.Show("Bạn chắc chắn muốn xóa dữ liệu này ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then
                Delete(ID_he, ID_trinh_do, Nam_tuyen_sinh)
                Reload()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub grvDanhSach_DataSourceChanged(sender As Object, e As EventArgs) Handles grvDanhSach.DataSourceChanged
        ' This handler runs when the data source changes, as on each Reload, so groups are
        ' expanded and columns refitted after every refresh.
        grvDanhSach.ExpandAllGroups()
        grvDanhSach.BestFitColumns()
    End Sub
End Class
