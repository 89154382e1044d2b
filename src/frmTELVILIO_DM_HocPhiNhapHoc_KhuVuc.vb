' Shows admission fee amounts per program and region, joined with the program and region names and
' ordered by intake year and then program. The grid is read-only until a double-click or Enter
' makes it editable and swaps the name columns for the ID columns. A finished row edit is written
' to the database, and the grid then reloads, which locks it again. The delete button removes the
' focused row's program, region and year combination after confirmation. All SQL is built by
' concatenating integer values and run through UDB.
Imports TELVILIO.Machine

Public Class frmTELVILIO_DM_HocPhiNhapHoc_KhuVuc

    Private Sub frmTELVILIO_DM_HocPhiNhapHoc_KhuVuc_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call Reload()
    End Sub
    ''' <summary>
    ''' Rebinds the grid to a fresh query result and rebuilds the column editors, so any unsaved
    ''' grid changes are discarded.
    ''' </summary>
    Private Sub Reload()
        Dim cmd As String = " Select *  FROM STU_HocPhiNhapHoc_KhuVuc hp" & _
            " JOIN STU_he h On h.ID_he= hp.ID_he " & _
            " JOIN STU_KhuVuc kv ON kv.ID_kv = hp.ID_kv" & _
            " ORDER BY Nam_tuyen_sinh,h.ID_he"
        Dim Tabledata As DataTable = UDB.SelectTable(cmd)
        grcDanhSach.DataSource = Tabledata

        colID_he.ColumnEdit = AddItemLookUpEdit("Select ID_he,Ten_he FROM STU_He", "")
        colID_kv.ColumnEdit = AddItemLookUpEdit("Select ID_kv,Ten_kv FROM STU_KhuVuc", "")
        colSO_tien.ColumnEdit = AddRiTextEdit()
        colNam_nhap_hoc.ColumnEdit = AddItemLookUpEditNam("Nam_tuyen_sinh", "Năm tuyển sinh")
        grvDanhSach.OptionsBehavior.Editable = False
        Call VisableID(False)
    End Sub
    ''' <summary>
    ''' True shows the ID columns and allows editing. False shows the name columns and locks the
    ''' grid, which is the state Reload always leaves it in.
    ''' </summary>
    Private Sub VisableID(ByVal bool As Boolean)
        colID_he.Visible = bool
        colID_kv.Visible = bool
        colTen_he.Visible = Not bool
        colKhuVuc.Visible = Not bool
        grvDanhSach.OptionsBehavior.Editable = bool
    End Sub

    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        Call Reload()
    End Sub

    Private Sub grvDanhSach_DoubleClick(sender As Object, e As EventArgs) Handles grvDanhSach.DoubleClick
        grvDanhSach.OptionsBehavior.Editable = True
        Call VisableID(True)
    End Sub


    Private Sub grvDanhSach_KeyDown(sender As Object, e As KeyEventArgs) Handles grvDanhSach.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                grvDanhSach.OptionsBehavior.Editable = True
                Call VisableID(True)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub grvDanhSach_InitNewRow(sender As Object, e As DevExpress.XtraGrid.Views.Grid.InitNewRowEventArgs) Handles grvDanhSach.InitNewRow
        Dim View As DevExpress.XtraGrid.Views.Grid.GridView = sender
        ' New rows start with the current calendar year as the intake year.
        View.SetRowCellValue(e.RowHandle, View.Columns("Nam_tuyen_sinh"), DateTime.Now.Year)
    End Sub

    Private Sub grvDanhSach_RowUpdated(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles grvDanhSach.RowUpdated
        Try
            ' The IDs and year go through CShort, so a value outside -32768 to 32767 throws, and
            ' the message is shown instead of saving.
            Dim ID_he As Integer = CShort(grvDanhSach.GetFocusedDataRow()("ID_he"))
            Dim ID_kv As Integer = CShort(grvDanhSach.GetFocusedDataRow()("ID_kv"))
            Dim So_tien As Integer = CInt(grvDanhSach.GetFocusedDataRow()("So_tien"))
            Dim Nam_tuyen_sinh As Integer = CShort(grvDanhSach.GetFocusedDataRow()("Nam_tuyen_sinh"))
            ' Saves by deleting an edited row's stored key and any row with the same program,
            ' region and year and then inserting, so one path serves both new rows and edits.
            Dim row As DataRow = grvDanhSach.GetFocusedDataRow()
            ' An edited row is first deleted by the key it was loaded with. Changing its program,
            ' region or year therefore moves the record instead of leaving the old one behind.
            If row.RowState = DataRowState.Modified Then Delete(row("ID_he", DataRowVersion.Original), row("ID_kv", DataRowVersion.Original), row("Nam_tuyen_sinh", DataRowVersion.Original))
            Delete(ID_he, ID_kv, Nam_tuyen_sinh)
            Insert(ID_he, ID_kv, Nam_tuyen_sinh, So_tien)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Finally
            ' This runs even after a failed save, so the grid shows what the database holds rather
            ' than the rejected edit.
            Call Reload()
            Call VisableID(False)
        End Try
    End Sub
    Private Sub Delete(ByVal ID_he As Integer, ByVal ID_kv As Integer, ByVal Nam_tuyen_sinh As Integer)
        Dim cmd As String = "DELETE STU_HocPhiNhapHoc_KhuVuc" & _
        " WHERE ID_he=" & ID_he & " AND ID_kv=" & ID_kv & " AND Nam_tuyen_sinh=" & Nam_tuyen_sinh
        UDB.Execute(cmd)
    End Sub
    Private Sub Insert(ByVal ID_he As Integer, ByVal ID_kv As Integer, ByVal Nam_tuyen_sinh As Integer, So_tien As Integer)
        Dim cmd As String = "INSERT INTO STU_HocPhiNhapHoc_KhuVuc(ID_he,ID_kv,Nam_tuyen_sinh,So_tien) VALUES(" & _
            ID_he & "," & ID_kv & "," & Nam_tuyen_sinh & "," & So_tien & ")"
        UDB.Execute(cmd)
    End Sub


    Private Sub btnXoa_Click(sender As Object, e As EventArgs) Handles btnXoa.Click
        Try
            ' If no data row is focused, the exception is shown and nothing is deleted.
            Dim ID_he As Integer = CShort(grvDanhSach.GetFocusedDataRow()("ID_he"))
            Dim ID_kv As Integer = CShort(grvDanhSach.GetFocusedDataRow()("ID_kv"))
            Dim Nam_tuyen_sinh As Integer = CShort(grvDanhSach.GetFocusedDataRow()("Nam_tuyen_sinh"))
            ' The values are read before the prompt, so a missing row fails without asking for
            ' confirmation.
            If DialogResult.Yes = MessageBox.Show("Bạn chắc chắn muốn xóa dữ liệu này ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then
                Delete(ID_he, ID_kv, Nam_tuyen_sinh)
                Call Reload()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub grvDanhSach_DataSourceChanged(sender As Object, e As EventArgs) Handles grvDanhSach.DataSourceChanged
        ' This fires on every rebind, including each Reload, so groups are always shown expanded.
        grvDanhSach.ExpandAllGroups()
    End Sub
End Class
