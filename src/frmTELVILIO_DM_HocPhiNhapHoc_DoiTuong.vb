''' <summary>
''' Shows the table of enrolment-fee exemption percentages for each program and category, joined
''' with both lookup tables, and saves edits back to the database. The grid is read-only until a
''' double-click or Enter switches it into edit mode, where the ID columns with lookup editors
''' replace the name columns. Finishing a row edit deletes and reinserts that row by its program,
''' category and year key, then reloads. Every reload leaves edit mode again. A focused row can also
''' be deleted after confirmation.
''' </summary>
Public Class frmTELVILIO_DM_HocPhiNhapHoc_DoiTuong
    Private Sub frmTELVILIO_DM_HocPhiNhapHoc_DoiTuong_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Reload()

    End Sub
    Private Sub Reload()
        Dim _SQL As String
        ' Inner joins drop any fee row whose program or category has no match in the lookup
        ' tables. Rows are sorted by year, then by program.
        _SQL = " Select *  FROM STU_HocPhiNhapHoc_DoiTuong hp  JOIN STU_he h On h.ID_he= hp.ID_he  JOIN STU_DoiTuong dt ON dt.ID_dt = hp.ID_dt ORDER BY Nam_tuyen_sinh,h.ID_he"
        Dim _dt As DataTable

        _dt = TELVILIO.Machine.UDB.SelectTable(_SQL)
        grcDanhSach.DataSource = _dt

        ' The lookup editors are rebuilt on each reload, so lookup rows added since the last
        ' reload appear after Refresh.
        colID_he.ColumnEdit = mdlCommon.AddItemLookUpEdit("Select ID_he,Ten_he FROM STU_He", "")
        colID_kv.ColumnEdit = mdlCommon.AddItemLookUpEdit("Select ID_dt,Ten_dt FROM STU_DoiTuong", "")
        colSO_tien.ColumnEdit = mdlCommon.AddRiTextEdit
        colNam_nhap_hoc.ColumnEdit = mdlCommon.AddItemLookUpEditNam("Nam_tuyen_sinh", "Năm tuyển sinh")

        grvDanhSach.OptionsBehavior.Editable = False
        ' The grid stays read-only after a reload because this call also clears Editable.
        VisableID(False)

    End Sub


    ''' <summary>
    ''' True gives edit mode, with the ID lookup columns shown and the name columns hidden. False
    ''' restores view mode, and this call alone also sets the grid's Editable flag.
    ''' </summary>
    Private Sub VisableID(bool As Boolean)
        colID_he.Visible = bool
        colID_kv.Visible = bool
        colTen_he.Visible = Not bool
        colKhuVuc.Visible = Not bool
        grvDanhSach.OptionsBehavior.Editable = bool

    End Sub
    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        Reload()

    End Sub


    Private Sub grvDanhSach_DoubleClick(sender As Object, e As EventArgs) Handles grvDanhSach.DoubleClick
        grvDanhSach.OptionsBehavior.Editable = True
        VisableID(True)
    End Sub

    Private Sub grvDanhSach_KeyDown(sender As Object, e As KeyEventArgs) Handles grvDanhSach.KeyDown
        Try
            ' Enter on the grid enters edit mode just as a double-click does.
            If e.KeyCode = Keys.Enter Then
                grvDanhSach.OptionsBehavior.Editable = True
                VisableID(True)

            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub grvDanhSach_InitNewRow(sender As Object, e As DevExpress.XtraGrid.Views.Grid.InitNewRowEventArgs) Handles grvDanhSach.InitNewRow
        Dim View As DevExpress.XtraGrid.Views.Grid.GridView = sender
        ' A new row starts with the current calendar year as its intake year.
        View.SetRowCellValue(e.RowHandle, View.Columns("Nam_tuyen_sinh"), DateTime.Now.Year)
    End Sub


    Private Sub grvDanhSach_RowUpdated(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles grvDanhSach.RowUpdated
        Try
            ' A null cell cannot convert to Integer, so the exception is caught below, shown to
            ' the user, and nothing is written.
            Dim _ID_he As Integer = grvDanhSach.GetFocusedDataRow.Item("ID_he")
            Dim _ID_dt As Integer = grvDanhSach.GetFocusedDataRow.Item("ID_dt")
            Dim _Phan_tram_mien_giam As Integer = grvDanhSach.GetFocusedDataRow.Item("Phan_tram_mien_giam")
            Dim _Nam_nhap_hoc As Integer = grvDanhSach.GetFocusedDataRow.Item("Nam_tuyen_sinh")
            ' Saving replaces the row keyed by program, category and year: an edited row's stored
            ' key and any row with these three values are deleted first, then the edited values
            ' are inserted.
            Dim _dr As DataRow = grvDanhSach.GetFocusedDataRow
            ' Only a modified row keeps Original values; an added row skips this delete. Changing
            ' the year of program 1, category 2 from 2023 to 2024 deletes (1,2,2023), deletes
            ' (1,2,2024), then inserts.
            If _dr.RowState = DataRowState.Modified Then Delete(_dr("ID_he", DataRowVersion.Original), _dr("ID_dt", DataRowVersion.Original), _dr("Nam_tuyen_sinh", DataRowVersion.Original))
            Delete(_ID_he, _ID_dt, _Nam_nhap_hoc)
            Insert(_ID_he, _ID_dt, _Nam_nhap_hoc, _Phan_tram_mien_giam)
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            ' Reloading discards the grid's own copy of the edit and shows what the database now
            ' holds.
            Reload()
            VisableID(False)
        End Try
    End Sub
    ''' <summary>
    ''' A key matching no row deletes nothing and raises no error here.
    ''' </summary>
    Private Sub Delete(ID_he As Integer, ID_dt As Integer, Nam_tuyen_sinh As Integer)
        Dim _SQL As String
        _SQL = "DELETE STU_HocPhiNhapHoc_DoiTuong WHERE ID_he=" & ID_he & " AND ID_dt=" & ID_dt & " AND Nam_tuyen_sinh=" & Nam_tuyen_sinh
        TELVILIO.Machine.UDB.Execute(_SQL)
    End Sub

    Private Sub Insert(ID_he As Integer, ID_dt As Integer, Nam_tuyen_sinh As Integer, Phan_tram_mien_giam As Integer)
        Dim _SQL As String
        ' Only these four columns are written; other columns of the row take whatever the database
        ' gives.
        _SQL = "INSERT INTO STU_HocPhiNhapHoc_DoiTuong(ID_he,ID_dt,Nam_tuyen_sinh,Phan_tram_mien_giam)" &
            " VALUES(" & ID_he & "," & ID_dt & "," & Nam_tuyen_sinh & "," & Phan_tram_mien_giam & ")"
        TELVILIO.Machine.UDB.Execute(_SQL)
    End Sub

    Private Sub btnXoa_Click(sender As Object, e As EventArgs) Handles btnXoa.Click
        Try

            ' These keys are Int16, so values above 32767 overflow; the exception is shown and
            ' nothing is deleted.
            Dim _ID_he As Int16 = grvDanhSach.GetFocusedDataRow.Item("ID_he")
            Dim _ID_dt As Int16 = grvDanhSach.GetFocusedDataRow.Item("ID_dt")
            Dim _Nam_nhap_hoc As Int16 = grvDanhSach.GetFocusedDataRow.Item("Nam_tuyen_sinh")

            ' Choosing No leaves the data and the grid unchanged.
            If Windows.Forms.DialogResult.Yes = Windows.Forms.MessageBox.Show("Bạn chắc chắn muốn xóa dữ liệu này ?", "Lưu ý", Windows.Forms.MessageBoxButtons.YesNo, Windows.Forms.MessageBoxIcon.Question) Then
                Delete(_ID_he, _ID_dt, _Nam_nhap_hoc)
                Reload()
            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub grvDanhSach_DataSourceChanged(sender As Object, e As EventArgs) Handles grvDanhSach.DataSourceChanged
        ' This runs whenever Reload sets a new data source, so groups open and columns fit after
        ' each refresh.
        grvDanhSach.ExpandAllGroups()
        grvDanhSach.BestFitColumns()
    End Sub
End Class
