''' <summary>
''' Maintains the catalogue table named by TableName through a grid and a set of input controls,
''' with a browse mode and an entry mode. After Load fills the combos and binds the grid, each
''' selection change copies the current row into the Value fields and then into the controls. Add or
''' Edit unlocks the controls and sets a mode flag. Save validates, reads the controls back into the
''' Value fields, and then inserts (after a duplicate check on Dot, Hoc_ky and Nam_hoc) or updates
''' by ValueID, and reloads. The loaded flag keeps the copy steps idle until Load has finished.
''' </summary>
Public Class frmTELVILIO_DMHocKyDangKy
	Const Header As String = "HỌC KỲ ĐĂNG KÝ"
    Const TableName As String = "PLAN_HocKyDangKy"
	'----------------------------------------------------------
	Const FieldID As String = "Ky_dang_ky"
    Const FieldOption0 As String = "Dot"
	Const FieldOption1 As String = "Hoc_ky"
	Const FieldOption2 As String = "Nam_hoc"
	Const FieldOption3 As String = "Tu_ngay"
	Const FieldOption4 As String = "Den_ngay"
	Const FieldOption5 As String = "Chon_dang_ky"
	Const HeadID As String = "Ky_dang_ky"
	Const HeadOption0 As String = "Đợt"
	Const HeadOption1 As String = "Học kỳ"
	Const HeadOption2 As String = "Năm học"
	Const HeadOption3 As String = "Từ Ngày"
	Const HeadOption4 As String = "Đến ngày"
	Const HeadOption5 As String = "Chọn đăng ký"
	'----------------------------------------------------------
	Dim cls As New clsDanh_muc
	Dim add As Boolean = False
	Dim edit As Boolean = False
	Dim CurrentID As String = ""
	Dim loaded As Boolean = False
	Dim Index As Integer = -1
	'----------------------------------------------------------
	Dim ValueID As Integer = 0
    ''' <summary>
    ''' Integer fields filled from combo text rely on implicit conversion, so text that cannot
    ''' convert raises an exception inside GetValueFromUI, which cmdSave_Click catches and shows as
    ''' a message.
    ''' </summary>
    Dim ValueOption0 As Integer = 0
	Dim ValueOption1 As Integer = 0
    Dim ValueOption2 As String = ""
    Dim ValueOption3 As String = ""
	Dim ValueOption4 As String = ""
	''' <summary>
	''' Passed as the Chon_dang_ky value on both insert and update; nothing in this class assigns it
	''' after this initialiser.
	''' </summary>
	Dim ValueOption5 As String = 0
	'================================================================================
    Private Sub FormatDataGridView()
        SetUpDataGridView(DataGridViewDM)
        '--------------------------------------------------------------------------------
        DataGridViewDM.AllowUserToOrderColumns = False
        ' With no placeholder new row, CurrentRow is always a bound record or Nothing, which
        ' CheckSelectedGridView relies on.
        DataGridViewDM.AllowUserToAddRows = False
        '--------------------------
        Dim ColID As New DataGridViewTextBoxColumn
        With ColID
            .Name = FieldID
            .DataPropertyName = FieldID
            .HeaderText = HeadID
            .Width = 10
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
            .ReadOnly = False
            ' The key column is hidden but must stay in the grid, because CheckSelectedGridView
            ' reads ValueID from it for edit and delete.
            .Visible = False
        End With
        DataGridViewDM.Columns.Add(ColID)
        '----------------------------------------------------
        Dim Col0 As New DataGridViewTextBoxColumn
        With Col0
            .Name = FieldOption0
            .DataPropertyName = FieldOption0
            .HeaderText = HeadOption0
            .Width = 30
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
            .ReadOnly = False
        End With
        DataGridViewDM.Columns.Add(Col0)
        '----------------------------------------------------
        Dim Col1 As New DataGridViewTextBoxColumn
        With Col1
            .Name = FieldOption1
            .DataPropertyName = FieldOption1
            .HeaderText = HeadOption1
            .Width = 30
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
            .ReadOnly = False
        End With
        DataGridViewDM.Columns.Add(Col1)
        '----------------------------------------------------
        Dim Col2 As New DataGridViewTextBoxColumn
        With Col2
            .Name = FieldOption2
            .DataPropertyName = FieldOption2
            .HeaderText = HeadOption2
            .Width = 80
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
            .ReadOnly = False
        End With
        DataGridViewDM.Columns.Add(Col2)
        '----------------------------------------------------
        Dim Col3 As New DataGridViewTextBoxColumn
        With Col3
            .Name = FieldOption3
            .DataPropertyName = FieldOption3
            .HeaderText = HeadOption3
            .Width = 100
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
            .ReadOnly = False
        End With
        DataGridViewDM.Columns.Add(Col3)
        '----------------------------------------------------
        Dim Col4 As New DataGridViewTextBoxColumn
        With Col4
            .Name = FieldOption4
            .DataPropertyName = FieldOption4
            .HeaderText = HeadOption4
            .Width = 100
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
            .ReadOnly = False
        End With
        DataGridViewDM.Columns.Add(Col4)
        '----------------------------------------------------
        Dim Col5 As New DataGridViewCheckBoxColumn
        With Col5
            .Name = FieldOption5
            .DataPropertyName = FieldOption5
            .HeaderText = HeadOption5
            .Width = 50
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter
            .ReadOnly = False
        End With
        DataGridViewDM.Columns.Add(Col5)
    End Sub
	Private Sub SetValueFromUI()
        ' Skipped during Load so that selection events fired while the grid binds do not push
        ' values into combos that may not be ready.
        If Not loaded Then Exit Sub
        cmbDot.Text = ValueOption0
        cmbHoc_ky.SelectedValue = ValueOption1
        If ValueOption2.Length > 0 Then
            ' Nam_hoc is selected by its first four characters, e.g. a stored 2023-2024 selects
            ' the item whose value is 2023; a non-empty value shorter than four characters makes
            ' Substring throw.
            cmbNam_hoc.SelectedValue = ValueOption2.Substring(0, 4)
        End If
        dtpTu_ngay.Text = ValueOption3
        dtpDen_ngay.Text = ValueOption4
	End Sub
	'-------------------------------
	Private Sub GetValueFromUI()
        If Not loaded Then Exit Sub
        ValueOption0 = cmbDot.Text
        ValueOption1 = cmbHoc_ky.Text
        ValueOption2 = cmbNam_hoc.Text
        ValueOption3 = dtpTu_ngay.Text
        ValueOption4 = dtpDen_ngay.Text
    End Sub
	'-------------------------------
	Private Function ValidForm() As Boolean
		' Every check runs even after one fails, so all bad fields get an error mark, and focus
		' ends on the last control that failed.
		Dim Flag As Boolean = True
		ErrorProvider1.Dispose()
        If cmbDot.Text = "" Then
            ErrorProvider1.SetError(cmbDot, "Bạn phải nhập dữ liệu!")
            cmbDot.Focus()
            Flag = False
        End If
        If cmbHoc_ky.Text = "" Then
            ErrorProvider1.SetError(cmbHoc_ky, "Bạn phải nhập dữ liệu!")
            cmbHoc_ky.Focus()
            Flag = False
        End If
		If cmbNam_hoc.Text = "" Then
			ErrorProvider1.SetError(cmbNam_hoc, "Bạn phải nhập dữ liệu!")
            cmbNam_hoc.Focus()
			Flag = False
		End If
		If dtpTu_ngay.Text = "" Then
			ErrorProvider1.SetError(dtpTu_ngay, "Bạn phải nhập dữ liệu!")
            dtpTu_ngay.Focus()
			Flag = False
		End If
		If dtpDen_ngay.Text = "" Then
			ErrorProvider1.SetError(dtpDen_ngay, "Bạn phải nhập dữ liệu!")
            dtpDen_ngay.Focus()
			Flag = False
        End If
        If cmbDot.Text.Length > 50 Then
            ErrorProvider1.SetError(cmbDot, "Không được nhập quá " & 50 & " ký tự!")
            cmbDot.Focus()
            Flag = False
        End If
        ' Hoc_ky is capped at two characters, matching the small integer stored in ValueOption1.
        If cmbHoc_ky.Text.Length > 2 Then
            ErrorProvider1.SetError(cmbHoc_ky, "Không được nhập quá " & 2 & " ký tự!")
            cmbHoc_ky.Focus()
            Flag = False
        End If
		If cmbNam_hoc.Text.Length > 0 Then
			If (Not IsNumeric(cmbNam_hoc.Text)) Then
				ErrorProvider1.SetError(cmbNam_hoc, "Phải nhập số!")
                cmbNam_hoc.Focus()
				Flag = False
			End If
		End If
		Dim IsDatedtpTu_ngay As Boolean = False
		If dtpTu_ngay.Text.Length > 0 AndAlso (Not IsDate(dtpTu_ngay.Text)) Then
			ErrorProvider1.SetError(dtpTu_ngay, "Phải nhập ngày!")
            dtpTu_ngay.Focus()
			Flag = False
		Else
			IsDatedtpTu_ngay = True
		End If
		Dim IsDatedtpDen_ngay As Boolean = False
		If dtpDen_ngay.Text.Length > 0 AndAlso (Not IsDate(dtpDen_ngay.Text)) Then
			ErrorProvider1.SetError(dtpDen_ngay, "Phải nhập ngày!")
            dtpDen_ngay.Focus()
			Flag = False
		Else
			IsDatedtpDen_ngay = True
		End If
		If IsDatedtpTu_ngay And IsDatedtpDen_ngay Then
			Dim Tu_ngay As Date = CDate(dtpTu_ngay.Text)
			Dim Den_ngay As Date = CDate(dtpDen_ngay.Text)
			' The range must be strictly increasing: a start date equal to the end date, e.g. the
			' same day in both pickers, is rejected.
			If (Tu_ngay >= Den_ngay) Then
				ErrorProvider1.SetError(dtpTu_ngay, "Giá trị 1 phải nhỏ hơn giá trị 2!")
				ErrorProvider1.SetError(dtpDen_ngay, "Giá trị 1 phải nhỏ hơn giá trị 2!")
                dtpDen_ngay.Focus()
				Flag = False
			End If
		End If
		Return Flag
	End Function
	''' <summary>
	''' True gives browse mode (Add, Edit, Delete); False gives entry mode (Save, Cancel), so
	''' exactly one set of buttons is visible at a time.
	''' </summary>
	Private Sub VisibleCmd(ByVal status As Boolean)
		cmdAdd.Visible = status
		cmdEdit.Visible = status
		cmdDelete.Visible = status
		cmdSave.Visible = Not status
		cmdCancel.Visible = Not status
	End Sub
	Private Sub EnableTextBox(ByVal status As Boolean)
        cmbDot.Enabled = status
        cmbHoc_ky.Enabled = status
		cmbNam_hoc.Enabled = status
		dtpTu_ngay.Enabled = status
        dtpDen_ngay.Enabled = status
    End Sub
	Private Sub ReloadDataGridView()
		' Empty filter arguments load the whole table, and rebinding the grid returns the form to
		' browse mode with locked inputs.
		DataGridViewDM.DataSource = cls.CatalogueLoad(TableName, "", "", "")
		VisibleCmd(True)
		EnableTextBox(False)
		DataGridViewDM.Enabled = True
		' Redisplays the last buffered values, which is how Cancel discards typed changes.
		SetValueFromUI()
	End Sub
	Private Function CheckSelectedGridView() As Boolean
		Dim row As DataGridViewRow = DataGridViewDM.CurrentRow
		If Not row Is Nothing Then
			' Cells are read by field name and converted to the Value field types, so a cell that
			' cannot convert throws to the caller's handler.
			ValueID = row.Cells(FieldID).Value
            ValueOption0 = row.Cells(FieldOption0).Value
			ValueOption1 = row.Cells(FieldOption1).Value
			ValueOption2 = row.Cells(FieldOption2).Value
			ValueOption3 = row.Cells(FieldOption3).Value
            ValueOption4 = row.Cells(FieldOption4).Value
            SetValueFromUI()
			Return True
		Else
			Thongbao("Bạn chưa chọn bản ghi nào !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter)
			Return False
		End If
	End Function
	''' <summary>
	''' Uniqueness is judged on the combination of Dot, Hoc_ky and Nam_hoc; the trailing
	''' empty-string pairs fill unused slots in CheckExist_Options.
	''' </summary>
	Private Function CheckExist(ByVal dot As Integer, ByVal hoc_ky As Integer, ByVal nam_hoc As String) As Boolean
		If cls.CheckExist_Options(TableName,
						  FieldOption0, dot,
						  FieldOption1, hoc_ky,
						  FieldOption2, nam_hoc, "", "",
						  "", "", "", "", "", "") Then
            ' Reports the clash to the user itself, so callers only need to abort on True.
            Thongbao("Đợt """ & dot & """ đã tồn tại!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Return True
        End If
        Return False
    End Function
    Private Sub ShowCaption()
        Me.Text = Header
        LabelOption0.Text = HeadOption0
        LabelOption1.Text = HeadOption1
        LabelOption2.Text = HeadOption2
        LabelOption3.Text = HeadOption3
        LabelOption4.Text = HeadOption4
    End Sub
	'================================================================================
	Private Sub frmTELVILIO_DM_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' Steps run in order with loaded set last; if any step throws, the exception is swallowed
		' and loaded stays False, which leaves the selection handler and value copying inert.
		Try
            ShowCaption()
			FillComboHocky(cmbHoc_ky)
			FillComboNamhoc(cmbNam_hoc)
			FormatDataGridView()
			ReloadDataGridView()
			VisibleCmd(True)
            loaded = True
		Catch ex As Exception
		End Try
	End Sub
	Private Sub frmTELVILIO_DM_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
		' A 90-degree gradient across the whole client size, running from gBgColor1 at the top to
		' gBgColor2 at the bottom; the brush is disposed after each paint.
		Dim myBrush As Brush = New Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90.0F)
		e.Graphics.FillRectangle(myBrush, 0, 0, Me.Width, Me.Height)
		myBrush.Dispose()
	End Sub
	Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
		Try
			' The inputs keep whatever the last selected row put there, so a new record starts
			' pre-filled with that row's values.
			EnableTextBox(True)
			VisibleCmd(False)
			' Disabling the grid stops selection changes from overwriting the buffer while the
			' user is typing.
			DataGridViewDM.Enabled = False
			add = True

		Catch ex As Exception

		End Try
	End Sub
	Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
		Try
			' Loads the current row into the buffer first, so ValueID identifies the record the
			' later update will target.
			If Not CheckSelectedGridView() Then Exit Sub
			EnableTextBox(True)
			VisibleCmd(False)
			DataGridViewDM.Enabled = False
			edit = True
            ' The three key fields are locked during edit, so only the dates can change; this is
            ' why Save skips CheckExist on edit.
            cmbDot.Enabled = False
            cmbHoc_ky.Enabled = False
            cmbNam_hoc.Enabled = False
        Catch ex As Exception
		End Try
	End Sub
	Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
		Try
			If CheckSelectedGridView() Then
				' The row is removed by its ID, and the grid reloads only when the delete reports
				' success.
				If cls.CatalogueDelete(TableName, FieldID, ValueID) Then
					ReloadDataGridView()
				End If
			End If
		Catch ex As Exception
			Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
		End Try
	End Sub
	Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
		Try
			' On a failed validation, a duplicate, or an exception, the form stays in entry mode
			' with its flag still set, so the user can correct the input and save again.
			If Not ValidForm() Then Exit Sub
            If add Then
                ' Controls are read only after validation, so the buffered values have already
                ' passed the length, number and date-order checks.
                GetValueFromUI()
                If CheckExist(ValueOption0, ValueOption1, ValueOption2) Then Exit Sub
                cls.CatalogueInsert(TableName,
                              FieldOption0, ValueOption0,
                              FieldOption1, ValueOption1,
                              FieldOption2, ValueOption2,
                              FieldOption3, ValueOption3,
                              FieldOption4, ValueOption4,
                              FieldOption5, ValueOption5)
                ' The add flag is cleared only after a successful insert and reload.
                ReloadDataGridView()
                add = False
            ElseIf edit Then
                GetValueFromUI()
                cls.CatalogueUpdate(TableName,
                              FieldID, ValueID,
                              FieldOption0, ValueOption0,
                              FieldOption1, ValueOption1,
                              FieldOption2, ValueOption2,
                              FieldOption3, ValueOption3,
                              FieldOption4, ValueOption4,
                              FieldOption5, ValueOption5)
                ReloadDataGridView()
				edit = False
			End If
		Catch ex As Exception
			Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
		End Try
	End Sub
	Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
		' Reload restores browse mode and the buffered values; both mode flags are then cleared so
		' the next Save does nothing until Add or Edit is pressed.
		ReloadDataGridView()
		edit = False
		add = False
	End Sub
	Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
		Me.Close()
	End Sub
	Private Sub DataGridViewDM_SelectionChanged(sender As Object, e As EventArgs) Handles DataGridViewDM.SelectionChanged
        ' Keeps the buffer in step with the highlighted row once loading is done, so Edit and
        ' Delete act on what the user sees.
        If Not loaded Then Exit Sub
        CheckSelectedGridView()
    End Sub
End Class
