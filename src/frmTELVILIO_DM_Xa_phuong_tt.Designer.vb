<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTELVILIO_DM_Xa_phuong_tt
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
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnRefresh = New System.Windows.Forms.ToolStripButton()
        Me.btnXoa = New System.Windows.Forms.ToolStripButton()
        Me.grcDanhSach = New DevExpress.XtraGrid.GridControl()
        Me.grvDanhSach = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colID_xa = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colID_huyen = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTenXa = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colTenhuyen = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colID_kv = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKhuVuc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.grcDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvDanhSach, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnRefresh, Me.btnXoa})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(793, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnRefresh
        '
        Me.btnRefresh.Image = My.Resources.Resources.ChuyenLop
        Me.btnRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(82, 22)
        Me.btnRefresh.Text = "Danh sách"
        '
        'btnXoa
        '
        Me.btnXoa.Image = My.Resources.Resources.Delete
        Me.btnXoa.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnXoa.Name = "btnXoa"
        Me.btnXoa.Size = New System.Drawing.Size(47, 22)
        Me.btnXoa.Text = "Xóa"
        '
        'grcDanhSach
        '
        Me.grcDanhSach.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grcDanhSach.Location = New System.Drawing.Point(0, 25)
        Me.grcDanhSach.MainView = Me.grvDanhSach
        Me.grcDanhSach.Name = "grcDanhSach"
        Me.grcDanhSach.Size = New System.Drawing.Size(793, 457)
        Me.grcDanhSach.TabIndex = 1
        Me.grcDanhSach.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvDanhSach})
        '
        'grvDanhSach
        '
        Me.grvDanhSach.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colID_xa, Me.colID_huyen, Me.colTenXa, Me.colTenhuyen, Me.colID_kv, Me.colKhuVuc})
        Me.grvDanhSach.GridControl = Me.grcDanhSach
        Me.grvDanhSach.GroupCount = 1
        Me.grvDanhSach.GroupSummary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.None, "", Nothing, "")})
        Me.grvDanhSach.Name = "grvDanhSach"
        Me.grvDanhSach.NewItemRowText = "Click đúp vào đây để thêm mới"
        Me.grvDanhSach.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Top
        Me.grvDanhSach.OptionsView.ShowAutoFilterRow = True
        Me.grvDanhSach.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colTenhuyen, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'colID_xa
        '
        Me.colID_xa.Caption = "Xã/ Phường / Thị trấn"
        Me.colID_xa.FieldName = "ID_xa"
        Me.colID_xa.Name = "colID_xa"
        '
        'colID_huyen
        '
        Me.colID_huyen.Caption = "Tên huyện"
        Me.colID_huyen.FieldName = "Id_huyen"
        Me.colID_huyen.Name = "colID_huyen"
        '
        'colTenXa
        '
        Me.colTenXa.Caption = "Xã/ Phường / Thị trấn"
        Me.colTenXa.FieldName = "Xa_phuong"
        Me.colTenXa.Name = "colTenXa"
        Me.colTenXa.Visible = True
        Me.colTenXa.VisibleIndex = 1
        '
        'colTenhuyen
        '
        Me.colTenhuyen.Caption = "Tên huyện"
        Me.colTenhuyen.FieldName = "Ten_huyen"
        Me.colTenhuyen.Name = "colTenhuyen"
        Me.colTenhuyen.Visible = True
        Me.colTenhuyen.VisibleIndex = 1
        '
        'colID_kv
        '
        Me.colID_kv.Caption = "Khu vực"
        Me.colID_kv.FieldName = "ID_kv"
        Me.colID_kv.Name = "colID_kv"
        '
        'colKhuVuc
        '
        Me.colKhuVuc.Caption = "Khu vực"
        Me.colKhuVuc.FieldName = "Ten_kv"
        Me.colKhuVuc.Name = "colKhuVuc"
        Me.colKhuVuc.Visible = True
        Me.colKhuVuc.VisibleIndex = 0
        '
        'frmTELVILIO_DM_Xa_phuong_tt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(793, 482)
        Me.Controls.Add(Me.grcDanhSach)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "frmTELVILIO_DM_Xa_phuong_tt"
        Me.Text = "frmTELVILIO_DM_Xa_phuong_tt"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.grcDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvDanhSach, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnXoa As System.Windows.Forms.ToolStripButton
    Friend WithEvents grcDanhSach As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvDanhSach As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colID_xa As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colID_huyen As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTenXa As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTenhuyen As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colID_kv As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKhuVuc As DevExpress.XtraGrid.Columns.GridColumn
End Class
