Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Columns
Imports TELVILIO.DataAccess
Public Class frmTemplateDev
    ''' <summary>
    ''' add and edit choose the branch in cmdSave. Cancel and a successful save clear them.
    ''' </summary>
    Dim add As Boolean = False
    Dim edit As Boolean = False
    Dim loaded As Boolean = False
#Region "Declare"
    Const Header As String = "Danh Mục Phòng"
    Const TableName As String = "HR_DM_PHONG"
    Const FieldID As String = "ID_phong"
    Const FieldMa As String = "Ma_phong"
    Const FieldTen As String = "Phong"

    Const HeadMa As String = "Mã phòng"
    Const HeadTen As String = "Tên phòng"

    Dim cls As New clsDanh_muc
    Dim CurrentID As String = ""
    Dim Index As Integer = -1
    Dim ValueID As Integer = 0
    Dim ValueMa As String = ""
    Dim ValueTen As String = ""
#End Region

#Region "Format DataGridView"
    ''' <summary>
    ''' The first column is hidden and bound to the same code field as the second. The visible
    ''' columns are code (width 100) and name (width 200), both read-only.
    ''' </summary>
    Private Sub FormatDataGridView()
        Dim Ma As New GridColumn
        With Ma
            .VisibleIndex = 0
            .Caption = HeadMa
            .Name = FieldMa
            .FieldName = FieldMa
            .Visible = False
            .Width = 100
            .OptionsColumn.ReadOnly = True
        End With
        Me.GridViewDM.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Ma})

        Dim ID As New GridColumn
        With ID
            .VisibleIndex = 1
            .Caption = HeadMa
            .Name = FieldMa
            .FieldName = FieldMa
            .Visible = True
            .Width = 100
            .OptionsColumn.ReadOnly = True
        End With
        Me.GridViewDM.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {ID})

        Dim Name As New GridColumn
        With Name
            .VisibleIndex = 2
            .Caption = HeadTen
            .Name = HeadTen
            .Visible = True
            .Width = 200
            .FieldName = FieldTen
            .OptionsColumn.ReadOnly = True
        End With
        Me.GridViewDM.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Name})
    End Sub
#End Region

#Region "SetValueFromUI GetValueFromUI ValidForm"
    Private Sub SetValueFromUI()
        txtMa.Text = ValueMa
        txtTen.Text = ValueTen
    End Sub

    Private Sub GetValueFromUI()
        ValueMa = txtMa.Text
        ValueTen = txtTen.Text
    End Sub

    ''' <summary>
    ''' Every check runs and none returns early, so each failing box gets its error mark. Focus ends
    ''' on the last failing box. For example, an empty code together with a 51-character name leaves
    ''' focus on the name. Limits are 1 to 5 characters for the code and 1 to 50 for the name, so
    ''' "ABCDEF" fails. Only the empty string counts as missing, so spaces pass.
    ''' </summary>
    Private Function ValidForm() As Boolean
        Dim status As Boolean = True

        Me.ErrorProvider1.Dispose()

        'Kiểm tra nhập liệu

        'TextBox Mã
        If txtMa.Text = "" Then
            Me.ErrorProvider1.SetError(txtMa, "Bạn phải nhập dữ liệu!") : txtMa.Focus() : status = False
        End If

        'TextBox tên
        If txtTen.Text = "" Then
            Me.ErrorProvider1.SetError(txtTen, "Bạn phải nhập dữ liệu!") : txtTen.Focus() : status = False
        End If

        'Kiểm tra độ dài dữ liệu nhập
        If txtMa.Text.Length > 5 Then Me.ErrorProvider1.SetError(txtMa, "Không được nhập quá " & 5 & " ký tự!") : txtMa.Focus() : status = False
        If txtTen.Text.Length > 50 Then Me.ErrorProvider1.SetError(txtTen, "Không được nhập quá " & 50 & " ký tự!") : txtTen.Focus() : status = False

        Return status
    End Function
#End Region

#Region "Visible Enable Button TextBox"
    ''' <summary>
    ''' Visible toolStrip, Save và cancel luon luôn diẽn ra ở trạng thái ngược nhau
    ''' </summary>
    ''' <param name="status"></param>
    ''' <remarks></remarks>
    Private Sub VisibleCmd(ByVal status As Boolean)
        ' Save and Cancel are always shown in the opposite state to the other four buttons, so
        ' only one group is visible at a time.
        cmdAdd.Visible = status
        cmdEdit.Visible = status
        cmdDelete.Visible = status
        cmdClose.Visible = status
        cmdSave.Visible = Not (status)
        cmdCancel.Visible = Not (status)
    End Sub

    ''' <summary>
    ''' Enable TextBox
    ''' </summary>
    ''' <param name="status"></param>
    ''' <remarks></remarks>
    Private Sub EnableTextBox(ByVal status As Boolean)
        txtMa.Enabled = status
        txtTen.Enabled = status
    End Sub
#End Region

#Region "Load Datagrid CheckSelectedRow CheckExist"
    ''' <summary>
    ''' Load dữ liệu vào DataGridView
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ReloadDataGridView()
        Me.DataGridViewDM.DataSource = cls.CatalogueLoad(TableName, "", "", "").DefaultView
        VisibleCmd(True)
        EnableTextBox(False)
        Me.DataGridViewDM.Enabled = True
        ' The boxes are refilled from ValueMa and ValueTen, not from the focused grid row.
        SetValueFromUI()
    End Sub

    ''' <summary>
    ''' Kiểm tra Selectd index row vaf get value index trên DataGridView
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CheckSelectedGridView()
        ' ValueID is the key that cmdEdit, cmdSave and cmdDelete pass on. It is only refreshed
        ' here.
        ValueID = CInt(GridViewDM.GetRowCellValue(GridViewDM.FocusedRowHandle, FieldID).ToString())
        txtMa.Text = GridViewDM.GetRowCellValue(GridViewDM.FocusedRowHandle, FieldMa).ToString()
        txtTen.Text = GridViewDM.GetRowCellValue(GridViewDM.FocusedRowHandle, FieldTen).ToString()
        GetValueFromUI()
    End Sub

    ''' <summary>
    ''' Kiểm tra mã tồn tại với TextBox Mã, Bởi vì mã không thể trùng lặp nên cần loại bỏ
    ''' </summary>
    ''' <param name="Ma">Mã cần kiểm tra</param>
    ''' <returns>Trả về trong mã đã tồn tại</returns>
    ''' <remarks></remarks>
    Private Function CheckExist(ByVal Ma As String) As Boolean
        If cls.CheckExist_Ma(TableName, FieldMa, Ma) Then
            ' The doubled quotes put literal quote marks around the code in the message.
            mdlMsg.Thongbao("""" & Ma & """ đã tồn tại!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Return True
        End If
        Return False
    End Function
#End Region

#Region "Load Form"
    ''' <summary>
    ''' Load caption name cho Menu
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ShowCaption()
        Me.Text = Header
        LabelMa.Text = HeadMa
        LabelTen.Text = HeadTen
    End Sub

    ''' <summary>
    ''' Load Form, gồm format datagridview, reload dữ liệu vào datagridview, và load Textbox
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmTemplateDev_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any exception skips the remaining steps, including setting loaded to True.
        Try
            ShowCaption()
            FormatDataGridView()
            ReloadDataGridView()
            CheckSelectedGridView()
            VisibleCmd(True)
            loaded = True
        Catch ex As Exception
        End Try
    End Sub

    Private Sub frmTemplateDev_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim br As Brush
        Dim rec As New Rectangle(0, 0, Me.Width, Me.Height)
        ' An angle of 90 degrees draws the gradient vertically, from gBgColor1 to gBgColor2.
        br = New Drawing2D.LinearGradientBrush(rec, gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(br, 0, 0, Me.Width, Me.Height)
        br.Dispose()
    End Sub
#End Region

#Region "Add Edit Save Delete Cancel GridView"
    ''' <summary>
    ''' Toolstrip thêm, Disable Datagridview, Enable textbox, Visible Button, Focus vào mã
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            EnableTextBox(True)
            VisibleCmd(False)
            ' The grid is disabled while adding or editing, so the focused row cannot change and
            ' ValueID keeps the row being edited.
            Me.DataGridViewDM.Enabled = False

            txtMa.Text = ""
            txtTen.Text = ""

            txtMa.Focus()
            add = True
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Toolstrip sửa, Disable Datagridview, Enable textbox, Visible Button, Focus vào mã
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Try
            If ValueID < 0 Then Exit Sub
            EnableTextBox(True)
            VisibleCmd(False)
            Me.DataGridViewDM.Enabled = False
            edit = True
            txtMa.Focus()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Lưu dữ liệu biến động
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            If Not (ValidForm()) Then Exit Sub

            If add Then
                GetValueFromUI()
                If Not (CheckExist(ValueMa)) Then
                    cls.CatalogueInsert(TableName, FieldMa, ValueMa, FieldTen, ValueTen)
                    ReloadDataGridView()
                    CheckSelectedGridView()
                    ' The add flag is cleared only after a successful insert. On a duplicate code
                    ' the form stays in add mode so the user can correct the code and save again.
                    add = False
                End If
            ElseIf edit Then
                ' The duplicate check runs only when the typed code differs from ValueMa. When
                ' they are equal, the row is updated without asking CheckExist.
                If ValueMa <> txtMa.Text Then
                    If Not (CheckExist(txtMa.Text)) Then
                        ' GetValueFromUI must stay after the comparison above, because it
                        ' overwrites ValueMa. Moved earlier, ValueMa would always equal txtMa.Text
                        ' and the duplicate check would be skipped.
                        GetValueFromUI()
                        cls.CatalogueUpdate(TableName, FieldID, ValueID, FieldMa, ValueMa, FieldTen, ValueTen)
                        ReloadDataGridView()
                        edit = False
                    End If
                Else
                    GetValueFromUI()
                    cls.CatalogueUpdate(TableName, FieldID, ValueID, FieldMa, ValueMa, FieldTen, ValueTen)
                    ReloadDataGridView()
                    edit = False
                End If

            End If
        Catch ex As Exception
            mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub


    ''' <summary>
    ''' The focused row's key and texts are reloaded whenever the view asks for a cell editor.
    ''' </summary>
    Private Sub GridViewDM_CustomRowCellEditForEditing(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.CustomRowCellEditEventArgs) Handles GridViewDM.CustomRowCellEditForEditing
        CheckSelectedGridView()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Reloading returns the form to view mode before both flags are cleared.
        ReloadDataGridView()
        edit = False
        add = False
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            If ValueID < 0 Then Exit Sub
            ' The grid is reloaded only when the delete reports success, and the key then moves to
            ' the focused row, or to none. Otherwise the current view is left as it is.
            If cls.CatalogueDelete(TableName, FieldID, ValueID) Then
                ValueID = -1
                ReloadDataGridView()
                CheckSelectedGridView()
            End If
        Catch ex As Exception
        End Try
    End Sub
#End Region
End Class
