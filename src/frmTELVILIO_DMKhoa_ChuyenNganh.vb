' Links rows of STU_Khoa to rows of STU_ChuyenNganh for each STU_He value, storing each link as a
' row in STU_Khoa_ChuyenNganh. Focusing a STU_Khoa row sets _idKhoa, and the combo sets _idHe.
' Every reload of the linked list reads both fields. Add opens a second grid with a tick column,
' and Save inserts one link for each ticked row that is not already stored. The Edit button
' deletes the focused link after confirmation.
Imports TELVILIO.BLL
Imports TELVILIO.Machine
Public Class frmTELVILIO_DMKhoa_ChuyenNganh

    ''' <summary>
    ''' Id of the focused STU_Khoa row, or 0 when no focused row could be read.
    ''' </summary>
    Private _idKhoa As Integer = 0
    ''' <summary>
    ''' Current STU_He id, copied from cbxHe whenever its selection changes.
    ''' </summary>
    Private _idHe As integer =0
    Private Sub frmTELVILIO_DMKhoa_ChuyenNganh_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' LoadKhoa runs first so the grid's focused row can set _idKhoa before LoadHe's combo
        ' selection triggers the reload that also uses _idHe.
        LoadKhoa()
        LoadHe()
    End Sub
    Public Sub LoadHe()
        FillCombo(cbxHe, UDB.SelectTable("Select ID_he,Ten_he From STU_He"))
        ' Setting SelectedValue raises SelectedIndexChanged when the selection changes, which
        ' copies the value into _idHe and reloads the linked list.
        cbxHe.SelectedValue = 10

    End Sub
    Public Sub LoadKhoa()
        Dim dtb As DataTable = UDB.SelectTable("Select * From STU_Khoa ORDER BY Ten_khoa ")

        grctrlNganhDaoTao.DataSource = dtb
    End Sub
    Public Sub LoadNghe()
        Dim dtb As DataTable = UDB.SelectTable("Select * From STU_ChuyenNganh ORDER BY Chuyen_nganh")

        ' This unbound column holds the tick state that btnLuu_Click reads.
        Dim dcChon As DataColumn = New DataColumn("Check", Type.GetType("System.Boolean"))
        dtb.Columns.Add(dcChon)

        ' Every row starts unticked, so the check in btnLuu_Click compares against False rather
        ' than DBNull.
        For i As Integer = 0 To dtb.Rows.Count - 1
            dtb.Rows(i)("Check") = False
        Next

        grctrlNgheDaoTao.DataSource = dtb
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        grctrlNgheDaoTao.Visible = True
        LoadNghe()
        ' False enters picking mode: Add and Edit are disabled, and Save and Cancel are enabled.
        XuLiButtons(False)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        grctrlNgheDaoTao.Visible = False
        XuLiButtons(True)
    End Sub

    Private Sub grvNganhDaoTao_FocusedRowChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grvNganhDaoTao.FocusedRowChanged
        Try

            Try
                ' If no row is focused, GetFocusedDataRow returns Nothing, this line throws, and
                ' _idKhoa falls back to 0.
                _idKhoa = CInt(grvNganhDaoTao.GetFocusedDataRow().Item("ID_khoa"))
                grvNgheTheoKhoa.GroupPanelText = " DANH SÁCH NGHỀ CỦA : " & StrConv(grvNganhDaoTao.GetFocusedDataRow().Item("Ten_khoa").ToString,  _
             vbUppercase, 0)
            Catch ex As Exception
                _idKhoa = 0
            End Try

            Dim dtb2 As DataTable = UDB.SelectTable("Select cn.* From STU_ChuyenNganh cn , STU_Khoa_ChuyenNganh kcn Where cn.ID_chuyen_nganh = kcn.ID_chuyen_nganh And kcn.ID_khoa =" & _idKhoa & "AND kcn.ID_he = " & _idHe & " ORDER BY Chuyen_nganh")
            grctrlNgheTheoKhoa.DataSource = dtb2
        Catch ex As Exception

        End Try

    End Sub

    Private Sub Load_Nghe_By_ID_Khoa()
        Dim dtb As DataTable = UDB.SelectTable("Select cn.* From STU_ChuyenNganh cn , STU_Khoa_ChuyenNganh kcn Where cn.ID_chuyen_nganh = kcn.ID_chuyen_nganh And kcn.ID_khoa =" & _idKhoa & " AND kcn.ID_he = " & _idHe &" ORDER BY Chuyen_nganh")
        grctrlNgheTheoKhoa.DataSource = dtb

    End Sub
    Private Sub btnLuu_Click(sender As System.Object, e As System.EventArgs) Handles btnLuu.Click
        ' The rows are read through the view's DataSource as a DataView over the table bound in
        ' LoadNghe.
        Dim dv As DataView = grvNgheDaoTao.DataSource
        For i As Integer = 0 To dv.Count - 1
            Try
                If dv(i).Item("Check") = True Then

                    Dim idNghe As Integer = Integer.Parse(dv(i).Item("ID_chuyen_nganh").ToString)

                    ' Looks up the exact triple of _idKhoa, idNghe and _idHe so that an existing
                    ' link is not inserted twice.
                    Dim stSQL_ As String = "Select * from STU_Khoa_ChuyenNganh Where ID_khoa = " & _idKhoa & " And ID_chuyen_nganh = " & idNghe & " And ID_he = " & _idHe
                    Dim _check As DataTable = UDB.SelectTable(stSQL_)
                    If _check.Rows.Count > 0 Then

                        MessageBox.Show("Dữ liệu đã tồn tại", "Lỗi", MessageBoxButtons.OK)
                        ' A duplicate is skipped; the other ticked rows are still inserted.
                        Continue For
                    Else
                        ' The insert is positional, so it relies on the table's column order being
                        ' ID_khoa, ID_chuyen_nganh, ID_he. For example, _idKhoa 3, idNghe 7 and
                        ' _idHe 2 give Values(3,7,2).
                        Dim strSQL As String = "Insert Into STU_Khoa_ChuyenNganh Values(" & _idKhoa & "," & idNghe & "," & _idHe & ")"
                        Try
                            UDB.Execute(strSQL)

                        Catch ex As Exception
                            MessageBox.Show(ex.Message)
                        End Try
                    End If
                End If
            Catch ex As Exception

            End Try
        Next
        ' After all ticked rows are processed, the linked list is refreshed and the picker closes
        ' back into browse mode.
        Load_Nghe_By_ID_Khoa()
        grctrlNgheDaoTao.Visible = False
        XuLiButtons(True)


    End Sub
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Try

            ' With no focused occupation row, this line throws and the Catch skips the delete
            ' with a message.
            Dim id As Integer = CInt(grvNgheTheoKhoa.GetFocusedDataRow().Item("ID_chuyen_nganh"))
            If System.Windows.Forms.DialogResult.Yes = MessageBox.Show("Bạn có chắc chắn muốn xóa nghề này ?", "Lưu ý", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then
                Dim stSQL As String = "Delete From STU_Khoa_ChuyenNganh Where ID_khoa = " & _idKhoa & " And ID_chuyen_nganh = " & id & "AND ID_he = " & _idHe
                UDB.Execute(stSQL)

            End If
            ' The list is reloaded even when the user answers No.
            Load_Nghe_By_ID_Khoa()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cbxHe_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxHe.SelectedIndexChanged
        ' CInt throws if SelectedValue is Nothing or not numeric.
        _idHe = CInt(cbxHe.SelectedValue)
        Load_Nghe_By_ID_Khoa()
    End Sub

    ''' <summary>
    ''' True gives browse mode with Add and Edit enabled. False gives picking mode with Save and
    ''' Cancel enabled.
    ''' </summary>
    Public Sub XuLiButtons(b As Boolean)
        cmdAdd.Enabled = b
        cmdEdit.Enabled = b
        btnLuu.Enabled = Not b
        cmdCancel.Enabled = Not b
    End Sub
End Class
