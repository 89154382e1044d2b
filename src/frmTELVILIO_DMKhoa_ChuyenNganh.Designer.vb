<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTELVILIO_DMKhoa_ChuyenNganh
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grctrlNganhDaoTao = New DevExpress.XtraGrid.GridControl()
        Me.grvNganhDaoTao = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.grcMaKhoa = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcTen_khoa = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grctrlNgheTheoKhoa = New DevExpress.XtraGrid.GridControl()
        Me.grvNgheTheoKhoa = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Ma_chuyen_nganh = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Chuyen_nganh = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.btnLuu = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdEdit = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdAdd = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdClose = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdSave = New DevExpress.XtraEditors.SimpleButton()
        Me.grctrlNgheDaoTao = New DevExpress.XtraGrid.GridControl()
        Me.grvNgheDaoTao = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.grcMa_chuyen_nganh = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcChuyen_nganh = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Check = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.cbxHe = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.grctrlNganhDaoTao, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvNganhDaoTao, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grctrlNgheTheoKhoa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvNgheTheoKhoa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.grctrlNgheDaoTao, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvNgheDaoTao, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        Me.SuspendLayout()
        '
        'grctrlNganhDaoTao
        '
        Me.grctrlNganhDaoTao.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grctrlNganhDaoTao.Location = New System.Drawing.Point(0, 37)
        Me.grctrlNganhDaoTao.MainView = Me.grvNganhDaoTao
        Me.grctrlNganhDaoTao.Name = "grctrlNganhDaoTao"
        Me.grctrlNganhDaoTao.Size = New System.Drawing.Size(418, 428)
        Me.grctrlNganhDaoTao.TabIndex = 0
        Me.grctrlNganhDaoTao.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvNganhDaoTao})
        '
        'grvNganhDaoTao
        '
        Me.grvNganhDaoTao.Appearance.FocusedCell.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.grvNganhDaoTao.Appearance.FocusedCell.Options.UseFont = True
        Me.grvNganhDaoTao.Appearance.FocusedRow.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.grvNganhDaoTao.Appearance.FocusedRow.Options.UseFont = True
        Me.grvNganhDaoTao.Appearance.GroupPanel.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.grvNganhDaoTao.Appearance.GroupPanel.Options.UseFont = True
        Me.grvNganhDaoTao.Appearance.GroupPanel.Options.UseTextOptions = True
        Me.grvNganhDaoTao.Appearance.GroupPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.grvNganhDaoTao.Appearance.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.grvNganhDaoTao.Appearance.HeaderPanel.Options.UseFont = True
        Me.grvNganhDaoTao.Appearance.HideSelectionRow.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.grvNganhDaoTao.Appearance.HideSelectionRow.Options.UseFont = True
        Me.grvNganhDaoTao.Appearance.Row.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.grvNganhDaoTao.Appearance.Row.Options.UseFont = True
        Me.grvNganhDaoTao.Appearance.SelectedRow.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.grvNganhDaoTao.Appearance.SelectedRow.Options.UseFont = True
        Me.grvNganhDaoTao.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.grcMaKhoa, Me.grcTen_khoa})
        Me.grvNganhDaoTao.GridControl = Me.grctrlNganhDaoTao
        Me.grvNganhDaoTao.GroupPanelText = "DANH SÁCH KHOA"
        Me.grvNganhDaoTao.Name = "grvNganhDaoTao"
        '
        'grcMaKhoa
        '
        Me.grcMaKhoa.Caption = "Mã khoa"
        Me.grcMaKhoa.FieldName = "Ma_khoa"
        Me.grcMaKhoa.Name = "grcMaKhoa"
        Me.grcMaKhoa.Visible = True
        Me.grcMaKhoa.VisibleIndex = 0
        Me.grcMaKhoa.Width = 120
        '
        'grcTen_khoa
        '
        Me.grcTen_khoa.Caption = "Tên khoa"
        Me.grcTen_khoa.FieldName = "Ten_khoa"
        Me.grcTen_khoa.Name = "grcTen_khoa"
        Me.grcTen_khoa.Visible = True
        Me.grcTen_khoa.VisibleIndex = 1
        Me.grcTen_khoa.Width = 277
        '
        'grctrlNgheTheoKhoa
        '
        Me.grctrlNgheTheoKhoa.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grctrlNgheTheoKhoa.Location = New System.Drawing.Point(418, 37)
        Me.grctrlNgheTheoKhoa.MainView = Me.grvNgheTheoKhoa
        Me.grctrlNgheTheoKhoa.Name = "grctrlNgheTheoKhoa"
        Me.grctrlNgheTheoKhoa.Size = New System.Drawing.Size(650, 186)
        Me.grctrlNgheTheoKhoa.TabIndex = 2
        Me.grctrlNgheTheoKhoa.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvNgheTheoKhoa})
        '
        'grvNgheTheoKhoa
        '
        Me.grvNgheTheoKhoa.Appearance.GroupPanel.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.grvNgheTheoKhoa.Appearance.GroupPanel.Options.UseFont = True
        Me.grvNgheTheoKhoa.Appearance.GroupPanel.Options.UseTextOptions = True
        Me.grvNgheTheoKhoa.Appearance.GroupPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.grvNgheTheoKhoa.Appearance.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.grvNgheTheoKhoa.Appearance.HeaderPanel.Options.UseFont = True
        Me.grvNgheTheoKhoa.Appearance.Row.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.grvNgheTheoKhoa.Appearance.Row.Options.UseFont = True
        Me.grvNgheTheoKhoa.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Ma_chuyen_nganh, Me.Chuyen_nganh})
        Me.grvNgheTheoKhoa.GridControl = Me.grctrlNgheTheoKhoa
        Me.grvNgheTheoKhoa.GroupPanelText = "NGHỀ ĐÀO TẠO THEO KHOA"
        Me.grvNgheTheoKhoa.Name = "grvNgheTheoKhoa"
        '
        'Ma_chuyen_nganh
        '
        Me.Ma_chuyen_nganh.Caption = "Mã nghề"
        Me.Ma_chuyen_nganh.FieldName = "Ma_chuyen_nganh"
        Me.Ma_chuyen_nganh.Name = "Ma_chuyen_nganh"
        Me.Ma_chuyen_nganh.Visible = True
        Me.Ma_chuyen_nganh.VisibleIndex = 0
        Me.Ma_chuyen_nganh.Width = 200
        '
        'Chuyen_nganh
        '
        Me.Chuyen_nganh.Caption = "Tên nghề"
        Me.Chuyen_nganh.FieldName = "Chuyen_nganh"
        Me.Chuyen_nganh.Name = "Chuyen_nganh"
        Me.Chuyen_nganh.Visible = True
        Me.Chuyen_nganh.VisibleIndex = 1
        Me.Chuyen_nganh.Width = 429
        '
        'PanelControl1
        '
        Me.PanelControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelControl1.Controls.Add(Me.btnLuu)
        Me.PanelControl1.Controls.Add(Me.cmdEdit)
        Me.PanelControl1.Controls.Add(Me.cmdAdd)
        Me.PanelControl1.Controls.Add(Me.cmdCancel)
        Me.PanelControl1.Controls.Add(Me.cmdClose)
        Me.PanelControl1.Controls.Add(Me.cmdSave)
        Me.PanelControl1.Location = New System.Drawing.Point(418, 417)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(650, 48)
        Me.PanelControl1.TabIndex = 4
        '
        'btnLuu
        '
        Me.btnLuu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLuu.Location = New System.Drawing.Point(364, 13)
        Me.btnLuu.Name = "btnLuu"
        Me.btnLuu.Size = New System.Drawing.Size(89, 30)
        Me.btnLuu.TabIndex = 263
        Me.btnLuu.Text = "Lưu"
        '
        'cmdEdit
        '
        Me.cmdEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdEdit.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEdit.Appearance.Options.UseFont = True
        Me.cmdEdit.ImageIndex = 12
        Me.cmdEdit.Location = New System.Drawing.Point(248, 13)
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(89, 30)
        Me.cmdEdit.TabIndex = 258
        Me.cmdEdit.Text = "Xóa"
        '
        'cmdAdd
        '
        Me.cmdAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAdd.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAdd.Appearance.Options.UseFont = True
        Me.cmdAdd.ImageIndex = 0
        Me.cmdAdd.Location = New System.Drawing.Point(151, 13)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(89, 30)
        Me.cmdAdd.TabIndex = 261
        Me.cmdAdd.Text = "Thêm nghề"
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.Appearance.Options.UseFont = True
        Me.cmdCancel.ImageIndex = 24
        Me.cmdCancel.Location = New System.Drawing.Point(459, 13)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(89, 30)
        Me.cmdCancel.TabIndex = 262
        Me.cmdCancel.Text = "Hủy"
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.Appearance.Options.UseFont = True
        Me.cmdClose.ImageIndex = 7
        Me.cmdClose.Location = New System.Drawing.Point(556, 13)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(89, 30)
        Me.cmdClose.TabIndex = 257
        Me.cmdClose.Text = "Thoát"
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSave.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.Appearance.Options.UseFont = True
        Me.cmdSave.ImageIndex = 18
        Me.cmdSave.Location = New System.Drawing.Point(248, 13)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(89, 30)
        Me.cmdSave.TabIndex = 260
        Me.cmdSave.Text = "Lưu"
        Me.cmdSave.Visible = False
        '
        'grctrlNgheDaoTao
        '
        Me.grctrlNgheDaoTao.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grctrlNgheDaoTao.Location = New System.Drawing.Point(418, 220)
        Me.grctrlNgheDaoTao.MainView = Me.grvNgheDaoTao
        Me.grctrlNgheDaoTao.Name = "grctrlNgheDaoTao"
        Me.grctrlNgheDaoTao.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit1, Me.RepositoryItemCheckEdit2})
        Me.grctrlNgheDaoTao.Size = New System.Drawing.Size(650, 197)
        Me.grctrlNgheDaoTao.TabIndex = 5
        Me.grctrlNgheDaoTao.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvNgheDaoTao})
        Me.grctrlNgheDaoTao.Visible = False
        '
        'grvNgheDaoTao
        '
        Me.grvNgheDaoTao.Appearance.GroupPanel.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.grvNgheDaoTao.Appearance.GroupPanel.Options.UseFont = True
        Me.grvNgheDaoTao.Appearance.GroupPanel.Options.UseTextOptions = True
        Me.grvNgheDaoTao.Appearance.GroupPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.grvNgheDaoTao.Appearance.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.grvNgheDaoTao.Appearance.HeaderPanel.Options.UseFont = True
        Me.grvNgheDaoTao.Appearance.Row.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.grvNgheDaoTao.Appearance.Row.Options.UseFont = True
        Me.grvNgheDaoTao.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.grcMa_chuyen_nganh, Me.grcChuyen_nganh, Me.Check})
        Me.grvNgheDaoTao.GridControl = Me.grctrlNgheDaoTao
        Me.grvNgheDaoTao.GroupPanelText = "DANH SÁCH NGHỀ ĐÀO TẠO"
        Me.grvNgheDaoTao.Name = "grvNgheDaoTao"
        '
        'grcMa_chuyen_nganh
        '
        Me.grcMa_chuyen_nganh.Caption = "Mã nghề"
        Me.grcMa_chuyen_nganh.FieldName = "Ma_chuyen_nganh"
        Me.grcMa_chuyen_nganh.Name = "grcMa_chuyen_nganh"
        Me.grcMa_chuyen_nganh.Visible = True
        Me.grcMa_chuyen_nganh.VisibleIndex = 0
        '
        'grcChuyen_nganh
        '
        Me.grcChuyen_nganh.Caption = "Tên nghề"
        Me.grcChuyen_nganh.FieldName = "Chuyen_nganh"
        Me.grcChuyen_nganh.Name = "grcChuyen_nganh"
        Me.grcChuyen_nganh.Visible = True
        Me.grcChuyen_nganh.VisibleIndex = 1
        '
        'Check
        '
        Me.Check.Caption = "Chọn"
        Me.Check.ColumnEdit = Me.RepositoryItemCheckEdit2
        Me.Check.FieldName = "Check"
        Me.Check.Name = "Check"
        Me.Check.Visible = True
        Me.Check.VisibleIndex = 2
        '
        'RepositoryItemCheckEdit2
        '
        Me.RepositoryItemCheckEdit2.AutoHeight = False
        Me.RepositoryItemCheckEdit2.Name = "RepositoryItemCheckEdit2"
        '
        'RepositoryItemCheckEdit1
        '
        Me.RepositoryItemCheckEdit1.AutoHeight = False
        Me.RepositoryItemCheckEdit1.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Standard
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.cbxHe)
        Me.PanelControl2.Controls.Add(Me.Label1)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl2.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(1068, 41)
        Me.PanelControl2.TabIndex = 6
        '
        'cbxHe
        '
        Me.cbxHe.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxHe.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cbxHe.FormattingEnabled = True
        Me.cbxHe.Location = New System.Drawing.Point(132, 5)
        Me.cbxHe.Name = "cbxHe"
        Me.cbxHe.Size = New System.Drawing.Size(310, 26)
        Me.cbxHe.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.Label1.Location = New System.Drawing.Point(5, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(134, 18)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Trình độ đào tạo : "
        '
        'frmTELVILIO_DMKhoa_ChuyenNganh
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1068, 465)
        Me.Controls.Add(Me.PanelControl2)
        Me.Controls.Add(Me.grctrlNgheDaoTao)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.grctrlNgheTheoKhoa)
        Me.Controls.Add(Me.grctrlNganhDaoTao)
        Me.Name = "frmTELVILIO_DMKhoa_ChuyenNganh"
        Me.Text = "frmTELVILIO_DMKhoa_ChuyenNganh"
        CType(Me.grctrlNganhDaoTao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvNganhDaoTao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grctrlNgheTheoKhoa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvNgheTheoKhoa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.grctrlNgheDaoTao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvNgheDaoTao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        Me.PanelControl2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grctrlNganhDaoTao As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvNganhDaoTao As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grcMaKhoa As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcTen_khoa As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grctrlNgheTheoKhoa As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvNgheTheoKhoa As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents grctrlNgheDaoTao As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvNgheDaoTao As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grcMa_chuyen_nganh As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcChuyen_nganh As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Check As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents cmdEdit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdAdd As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnLuu As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Ma_chuyen_nganh As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Chuyen_nganh As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents cbxHe As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
