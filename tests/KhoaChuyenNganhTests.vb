''' <summary>frmTELVILIO_DMKhoa_ChuyenNganh: the occupations of each faculty, by Trình độ (STU_Khoa_ChuyenNganh).</summary>
Public Class KhoaChuyenNganhTests
    Implements IClassFixture(Of FreshDatabase)

    ''' <summary>
    ''' Links an occupation to a faculty for one Trình độ (ID_he). The ids match names that the
    ''' screen shows; for example, faculty 2 is Cơ khí and occupation 3 is Hàn.
    ''' </summary>
    Private Shared Sub Link(khoa As Integer, nghe As Integer, he As Integer)
        UDB.Execute("INSERT INTO STU_Khoa_ChuyenNganh (ID_khoa, ID_chuyen_nganh, ID_he) VALUES (@p0, @p1, @p2)", khoa, nghe, he)
    End Sub

    Private Shared Function Links(khoa As Integer, he As Integer) As List(Of Integer)
        ' Ordered by id so the results compare as plain sequences, such as {2, 4} for Kinh tế at
        ' level 10 after the add test.
        Return UDB.SelectTable("SELECT ID_chuyen_nganh FROM STU_Khoa_ChuyenNganh WHERE ID_khoa = @p0 AND ID_he = @p1 ORDER BY ID_chuyen_nganh", khoa, he).
            Rows.Cast(Of DataRow)().Select(Function(r) CInt(r(0))).ToList()
    End Function

    Private Shared Function Shown(screen As frmTELVILIO_DMKhoa_ChuyenNganh) As List(Of String)
        Return Texts(Cells(screen.grctrlNgheTheoKhoa), "Tên nghề")
    End Function

    ''' <summary>Chooses a Trình độ and a faculty, as a user does.</summary>
    Private Shared Function Open(he As Integer, khoa As String) As frmTELVILIO_DMKhoa_ChuyenNganh
        ' The level is set before the faculty row is focused, so the occupation list follows both
        ' choices.
        Dim screen = Ui.Open(Of frmTELVILIO_DMKhoa_ChuyenNganh)()
        screen.cbxHe.SelectedValue = he
        FocusRow(Cells(screen.grctrlNganhDaoTao), "Tên khoa", khoa)
        Return screen
    End Function

    <Fact>
    Public Sub ShowsTheOccupationsOfTheChosenFacultyAndLevel()
        ' Faculty 1 has occupation 1 at level 10 and occupation 3 at level 11, and faculty 2 has
        ' occupation 3 at level 10. The screen opens on level 10 and on faculty 1, so at first it
        ' lists only Lập trình máy tính.
        Link(1, 1, 10)
        Link(1, 3, 11)
        Link(2, 3, 10)
        Using screen = Ui.Open(Of frmTELVILIO_DMKhoa_ChuyenNganh)()
            Assert.Equal(10, screen.cbxHe.SelectedValue)
            Assert.Equal({"Lập trình máy tính"}, Shown(screen))
            screen.cbxHe.SelectedValue = 11
            Assert.Equal({"Hàn"}, Shown(screen))
            ' Cơ khí has nothing at level 11, and the group panel names the focused faculty in
            ' upper case. Going back to level 10 shows its Hàn link.
            FocusRow(Cells(screen.grctrlNganhDaoTao), "Tên khoa", "Cơ khí")
            Assert.Empty(Shown(screen))
            Assert.Equal(" DANH SÁCH NGHỀ CỦA : CƠ KHÍ", screen.grvNgheTheoKhoa.GroupPanelText)
            screen.cbxHe.SelectedValue = 10
            Assert.Equal({"Hàn"}, Shown(screen))
        End Using
    End Sub

    <Fact>
    Public Sub AddsTheTickedOccupations()
        Using screen = Open(10, "Kinh tế")
            screen.cmdAdd.PerformClick()
            Dim pick = Cells(screen.grctrlNgheDaoTao)
            ' FocusRow returns the row index, so each pick ticks Chọn on the row found by name. Kế
            ' toán doanh nghiệp is id 4 and Quản trị mạng máy tính is id 2, which gives {2, 4}
            ' below.
            SetCell(pick, FocusRow(pick, "Tên nghề", "Kế toán doanh nghiệp"), "Chọn", True)
            SetCell(pick, FocusRow(pick, "Tên nghề", "Quản trị mạng máy tính"), "Chọn", True)
            Assert.Empty(Answering("OK", AddressOf screen.btnLuu.PerformClick))
            Assert.False(screen.grctrlNgheDaoTao.Visible)
            Assert.Equal({"Kế toán doanh nghiệp", "Quản trị mạng máy tính"}, Shown(screen))
        End Using
        Assert.Equal({2, 4}, Links(3, 10))
    End Sub

    <Fact>
    Public Sub RefusesAnOccupationTheFacultyHas()
        Link(3, 4, 11)
        Using screen = Open(11, "Kinh tế")
            screen.cmdAdd.PerformClick()
            Dim pick = Cells(screen.grctrlNgheDaoTao)
            SetCell(pick, FocusRow(pick, "Tên nghề", "Kế toán doanh nghiệp"), "Chọn", True)
            ' Kinh tế already has Kế toán doanh nghiệp at level 11, so the save ends in a "Lỗi"
            ' message. The pick list still closes, and only the one link stays stored.
            Assert.Equal({"Lỗi"}, Answering("OK", AddressOf screen.btnLuu.PerformClick))
            Assert.False(screen.grctrlNgheDaoTao.Visible)
        End Using
        Assert.Equal({4}, Links(3, 11))
    End Sub

    <Fact>
    Public Sub RemovesAnOccupationOnlyWhenConfirmed()
        Link(3, 1, 12)
        Link(3, 2, 12)
        Using screen = Open(12, "Kinh tế")
            FocusRow(Cells(screen.grctrlNgheTheoKhoa), "Tên nghề", "Quản trị mạng máy tính")
            ' cmdEdit is the button that removes the focused occupation after a "Lưu ý" question.
            ' No keeps both links, and the row is focused again before the Yes answer.
            Assert.Equal({"Lưu ý"}, Answering("No", AddressOf screen.cmdEdit.PerformClick))
            Assert.Equal({1, 2}, Links(3, 12))
            FocusRow(Cells(screen.grctrlNgheTheoKhoa), "Tên nghề", "Quản trị mạng máy tính")
            Assert.Equal({"Lưu ý"}, Answering("Yes", AddressOf screen.cmdEdit.PerformClick))
            Assert.Equal({"Lập trình máy tính"}, Shown(screen))
        End Using
        Assert.Equal({1}, Links(3, 12))
    End Sub

    <Fact>
    Public Sub CancelHidesThePickListAndWritesNothing()
        Using screen = Open(10, "Cơ khí")
            screen.cmdAdd.PerformClick()
            Dim pick = Cells(screen.grctrlNgheDaoTao)
            SetCell(pick, FocusRow(pick, "Tên nghề", "Hàn"), "Chọn", True)
            ' Cancel hides the pick list, leaves Thêm enabled and disables Lưu.
            screen.cmdCancel.PerformClick()
            Assert.False(screen.grctrlNgheDaoTao.Visible)
            Assert.True(screen.cmdAdd.Enabled)
            Assert.False(screen.btnLuu.Enabled)
        End Using
        ' Faculty 2 at level 10 already holds occupation 3 from the first test through the shared
        ' fixture, so that id is left out of the check.
        Assert.Empty(Links(2, 10).Where(Function(nghe) nghe <> 3))
    End Sub

    <Fact>
    Public Sub ClosesOnThoat()
        Dim screen = Ui.Open(Of frmTELVILIO_DMKhoa_ChuyenNganh)()
        screen.cmdClose.PerformClick()
        Assert.True(screen.IsDisposed)
    End Sub
End Class
