<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTELVILIO_DM_HocPhiNhapHoc_DoiTuong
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
        Me.grcDanhSach = New DevExpress.XtraGrid.GridControl()
        Me.grvDanhSach = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colNam_nhap_hoc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colID_he = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colID_kv = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTen_he = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKhuVuc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSO_tien = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnRefresh = New System.Windows.Forms.ToolStripButton()
        Me.btnXoa = New System.Windows.Forms.ToolStripButton()
        CType(Me.grcDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grcDanhSach
        '
        Me.grcDanhSach.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grcDanhSach.Location = New System.Drawing.Point(0, 25)
        Me.grcDanhSach.MainView = Me.grvDanhSach
        Me.grcDanhSach.Name = "grcDanhSach"
        Me.grcDanhSach.Size = New System.Drawing.Size(739, 325)
        Me.grcDanhSach.TabIndex = 3
        Me.grcDanhSach.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSach})
        '
        'grvDanhSach
        '
        Me.grvDanhSach.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colNam_nhap_hoc, Me.colID_he, Me.colID_kv, Me.colTen_he, Me.colKhuVuc, Me.colSO_tien})
        Me.grvDanhSach.GridControl = Me.grcDanhSach
        Me.grvDanhSach.Name = "grvDanhSach"
        Me.grvDanhSach.NewItemRowText = "Click đúp vào đây để thêm mới"
        Me.grvDanhSach.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Top
        Me.grvDanhSach.OptionsView.ShowAutoFilterRow = True
        '
        'colNam_nhap_hoc
        '
        Me.colNam_nhap_hoc.Caption = "Năm tuyển sinh"
        Me.colNam_nhap_hoc.FieldName = "Nam_tuyen_sinh"
        Me.colNam_nhap_hoc.Name = "colNam_nhap_hoc"
        Me.colNam_nhap_hoc.Visible = True
        Me.colNam_nhap_hoc.VisibleIndex = 0
        '
        'colID_he
        '
        Me.colID_he.Caption = "Tên hệ"
        Me.colID_he.FieldName = "ID_he"
        Me.colID_he.Name = "colID_he"
        '
        'colID_kv
        '
        Me.colID_kv.Caption = "Đối tượng"
        Me.colID_kv.FieldName = "ID_dt"
        Me.colID_kv.Name = "colID_kv"
        '
        'colTen_he
        '
        Me.colTen_he.Caption = "Tên hệ"
        Me.colTen_he.FieldName = "Ten_he"
        Me.colTen_he.Name = "colTen_he"
        Me.colTen_he.Visible = True
        Me.colTen_he.VisibleIndex = 1
        '
        'colKhuVuc
        '
        Me.colKhuVuc.Caption = "Đối tượng"
        Me.colKhuVuc.FieldName = "Ten_dt"
        Me.colKhuVuc.Name = "colKhuVuc"
        Me.colKhuVuc.Visible = True
        Me.colKhuVuc.VisibleIndex = 2
        '
        'colSO_tien
        '
        Me.colSO_tien.Caption = "Phần trăm miễn giảm"
        Me.colSO_tien.FieldName = "Phan_tram_mien_giam"
        Me.colSO_tien.Name = "colSO_tien"
        Me.colSO_tien.Visible = True
        Me.colSO_tien.VisibleIndex = 3
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnRefresh, Me.btnXoa})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(739, 25)
        Me.ToolStrip1.TabIndex = 2
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnRefresh
        '
        Me.btnRefresh.Image = Global.TELVILIO.Catalogue.My.Resources.Resources.ChuyenLop
        Me.btnRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(82, 22)
        Me.btnRefresh.Text = "Danh sách"
        '
        'btnXoa
        '
        Me.btnXoa.Image = Global.TELVILIO.Catalogue.My.Resources.Resources.Delete
        Me.btnXoa.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnXoa.Name = "btnXoa"
        Me.btnXoa.Size = New System.Drawing.Size(47, 22)
        Me.btnXoa.Text = "Xóa"
        '
        'frmTELVILIO_DM_HocPhiNhapHoc_DoiTuong
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(739, 350)
        Me.Controls.Add(Me.grcDanhSach)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "frmTELVILIO_DM_HocPhiNhapHoc_DoiTuong"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Định mức học phí theo đối tượng"
        CType(Me.grcDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grcDanhSach As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvDanhSach As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colNam_nhap_hoc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colID_he As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colID_kv As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTen_he As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKhuVuc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnXoa As System.Windows.Forms.ToolStripButton
    Friend WithEvents colSO_tien As DevExpress.XtraGrid.Columns.GridColumn
End Class
