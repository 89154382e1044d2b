''' <summary>frmTELVILIO_DM_Xa_phuong_tt: the communes (STU_XaPhuong) of province 22, grouped by district.</summary>
Public Class XaPhuongTests
    Implements IClassFixture(Of FreshDatabase)

    ''' <summary>
    ''' Column and Texts match this header text exactly, so any change to the screen's caption
    ''' breaks every test in the class.
    ''' </summary>
    Private Const Commune As String = "Xã/ Phường / Thị trấn"

    Private Shared Sub AddCommune(name As String, khuVuc As Integer, huyen As Integer)
        ' Values bind to @p0, @p1 and @p2 in the order given, so khuVuc is stored as ID_kv and
        ' huyen as ID_huyen.
        UDB.Execute("INSERT INTO STU_XaPhuong (Xa_phuong, ID_kv, ID_huyen) VALUES (@p0, @p1, @p2)", name, khuVuc, huyen)
    End Sub

    ''' <summary>"ID_kv,ID_huyen" of each commune of that name.</summary>
    Private Shared Function Communes(name As String) As List(Of String)
        ' Each row's ItemArray is joined in select order, so a commune in region 2 of district 1
        ' reads "2,1". An empty list means no row has that name.
        Return UDB.SelectTable("SELECT ID_kv, ID_huyen FROM STU_XaPhuong WHERE Xa_phuong = @p0", name).
            Rows.Cast(Of DataRow)().Select(Function(r) String.Join(",", r.ItemArray)).ToList()
    End Function

    <Fact>
    Public Sub ListsTheCommunesOfTheProvinceByDistrict()
        AddCommune("Bãi Cháy", 1, 1)
        AddCommune("Cẩm Bình", 2, 2)
        ' This commune is in district 4 and is expected to stay off the grid.
        AddCommune("Điện Biên", 1, 4)
        Using screen = Open(Of frmTELVILIO_DM_Xa_phuong_tt)()
            Dim grid = Cells(screen.grcDanhSach)
            Dim districts = Texts(grid, "Tên huyện")
            ' Comparing the district column with a culture-ordered copy of itself checks the
            ' grid's order without hard-coding any district names.
            Assert.Equal(districts.OrderBy(Function(d) d, StringComparer.CurrentCulture), districts)
            Assert.Contains("Cẩm Bình", Texts(grid, Commune))
            ' FocusRow returns the index of the Cẩm Bình row, and that index picks the region cell
            ' of the same row. The cell should read "Khu vực 2" because the commune was seeded
            ' with ID_kv 2.
            Assert.Equal("Khu vực 2", Texts(grid, "Khu vực")(FocusRow(grid, Commune, "Cẩm Bình")))
            Assert.DoesNotContain("Điện Biên", Texts(grid, Commune))
        End Using
    End Sub

    <Fact>
    Public Sub AddsACommuneInTheNewRow()
        Using screen = Open(Of frmTELVILIO_DM_Xa_phuong_tt)()
            Dim grid = Cells(screen.grcDanhSach)
            ' The double-click starts a new row, and the calls below fill it as row 0.
            Raise(grid, "OnDoubleClick", EventArgs.Empty)
            SetCell(grid, 0, Commune, "Hà Khẩu")
            SetCell(grid, 0, "Tên huyện", "Thành phố Hạ Long")
            SetCell(grid, 0, "Khu vực", "Khu vực 2")
            ' An empty result means pressing Enter committed the row without showing any message
            ' box.
            Assert.Empty(Answering("OK", Sub() Raise(grid, "OnKeyDown", New KeyEventArgs(Keys.Enter))))
            Assert.Contains("Hà Khẩu", Texts(grid, Commune))
        End Using
        ' After the screen closes, the chosen region and district should be stored as ID_kv 2 and
        ' ID_huyen 1.
        Assert.Equal({"2,1"}, Communes("Hà Khẩu"))
    End Sub

    <Fact>
    Public Sub RefusesANewCommuneWithoutARegion()
        Using screen = Open(Of frmTELVILIO_DM_Xa_phuong_tt)()
            Dim grid = Cells(screen.grcDanhSach)
            Raise(grid, "OnDoubleClick", EventArgs.Empty)
            SetCell(grid, 0, Commune, "Hà Tu")
            SetCell(grid, 0, "Tên huyện", "Thành phố Hạ Long")
            ' With no region picked, exactly one box appears. The grid stays read-only and no row
            ' is stored.
            Assert.Equal({"Thông báo"}, Answering("OK", Sub() Raise(grid, "OnKeyDown", New KeyEventArgs(Keys.Enter))))
            Assert.True(grid.ReadOnly)
        End Using
        Assert.Empty(Communes("Hà Tu"))
    End Sub

    <Fact>
    Public Sub RenamesACommuneKeepingItsQuotesAndDigits()
        AddCommune("Cao Xanh", 1, 1)
        Using screen = Open(Of frmTELVILIO_DM_Xa_phuong_tt)()
            Dim grid = Cells(screen.grcDanhSach)
            FocusRow(grid, Commune, "Cao Xanh")
            ' Enter on an existing row starts editing it before the name is overwritten.
            Raise(grid, "OnKeyDown", New KeyEventArgs(Keys.Enter))
            SetCell(grid, Texts(grid, Commune).IndexOf("Cao Xanh"), Commune, "Phường 3A N'Cao")
            ' Moving to the row with an empty commune cell leaves the edited row, which is when
            ' the rename should be saved with no box shown.
            Assert.Empty(Answering("OK", Sub() FocusRow(grid, Commune, "")))
        End Using
        Assert.Empty(Communes("Cao Xanh"))
        Assert.Equal({"1,1"}, Communes("Phường 3A N'Cao"))
    End Sub

    <Fact>
    Public Sub DeletesACommuneOnlyWhenConfirmed()
        AddCommune("Giếng Đáy", 1, 1)
        Using screen = Open(Of frmTELVILIO_DM_Xa_phuong_tt)()
            FocusRow(Cells(screen.grcDanhSach), Commune, "Giếng Đáy")
            ' Each press shows one "Lưu ý" box. Answering No keeps the row, and answering Yes
            ' removes it.
            Assert.Equal({"Lưu ý"}, Answering("No", AddressOf screen.btnXoa.PerformClick))
            Assert.Equal(1, Communes("Giếng Đáy").Count)
            Assert.Equal({"Lưu ý"}, Answering("Yes", AddressOf screen.btnXoa.PerformClick))
        End Using
        Assert.Empty(Communes("Giếng Đáy"))
    End Sub

    <Fact>
    Public Sub RefreshShowsCommunesAddedSinceOpening()
        Using screen = Open(Of frmTELVILIO_DM_Xa_phuong_tt)()
            ' The commune is inserted after the screen has loaded, so it appears only if Refresh
            ' reloads from the database.
            AddCommune("Hùng Thắng", 1, 1)
            screen.btnRefresh.PerformClick()
            Assert.Contains("Hùng Thắng", Texts(Cells(screen.grcDanhSach), Commune))
        End Using
    End Sub
End Class
