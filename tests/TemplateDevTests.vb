''' <summary>frmTemplateDev: Danh mục phòng over HR_DM_PHONG.</summary>
Public Class TemplateDevTests
    Implements IClassFixture(Of FreshDatabase)

    Private Shared Sub AddRoom(code As String, name As String)
        ' Inserts a room by code and name. Each test uses its own codes because the class fixture
        ' keeps one database for all its tests.
        UDB.Execute("INSERT INTO HR_DM_PHONG (Ma_phong, Phong) VALUES (@p0, @p1)", code, name)
    End Sub

    Private Shared Function Rooms(code As String) As List(Of String)
        ' Returns the names stored under a code; an empty list means the code was never written.
        Return UDB.SelectTable("SELECT Phong FROM HR_DM_PHONG WHERE Ma_phong = @p0", code).Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))).ToList()
    End Function

    ''' <summary>Selects a room as a user does, by clicking its row.</summary>
    Private Shared Sub ClickRoom(screen As frmTemplateDev, code As String)
        Dim grid = Cells(screen.DataGridViewDM)
        Dim row = FocusRow(grid, "Mã phòng", code)
        ' The click event is raised for column 0 of the row that FocusRow found, as a user's click
        ' would do.
        Raise(grid, "OnCellClick", New DataGridViewCellEventArgs(0, row))
    End Sub

    <Fact>
    Public Sub ListsTheRoomsAndShowsTheFirst()
        AddRoom("L01", "Phòng tổ chức")
        Using screen = Open(Of frmTemplateDev)()
            Assert.Contains("L01", Texts(Cells(screen.DataGridViewDM), "Mã phòng"))
            ' The name box must match the first grid row, and the code box stays disabled outside
            ' Thêm.
            Assert.Equal(Texts(Cells(screen.DataGridViewDM), "Tên phòng")(0), screen.txtTen.Text)
            Assert.False(screen.txtMa.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub AddsARoom()
        AddRoom("A00", "Phòng hành chính")
        Using screen = Open(Of frmTemplateDev)()
            ' A00 is the row clicked before Thêm, and the checks at the end expect it to keep its
            ' name.
            ClickRoom(screen, "A00")
            screen.cmdAdd.PerformClick()
            screen.txtMa.Text = "A01"
            screen.txtTen.Text = "Phòng đào tạo"
            Assert.Empty(Answering("OK", AddressOf screen.cmdSave.PerformClick))
            Assert.Contains("A01", Texts(Cells(screen.DataGridViewDM), "Mã phòng"))
            Assert.True(screen.cmdAdd.Visible)
            ' Sửa then Lưu saves the row that the boxes show, not the row clicked before Thêm.
            screen.cmdEdit.PerformClick()
            Assert.Empty(Answering("OK", AddressOf screen.cmdSave.PerformClick))
        End Using
        Assert.Equal({"Phòng đào tạo"}, Rooms("A01"))
        Assert.Equal({"Phòng hành chính"}, Rooms("A00"))
    End Sub

    <Fact>
    Public Sub TellsWhenTheDatabaseRefusesASave()
        Using screen = Open(Of frmTemplateDev)()
            screen.cmdAdd.PerformClick()
            screen.txtMa.Text = "F01"
            screen.txtTen.Text = "Phòng lỗi"
            ' Inside WithoutTable for HR_DM_PHONG, the save must show "Thông báo" and keep the
            ' screen in add mode, and F01 must never be stored.
            WithoutTable("HR_DM_PHONG", Sub() Assert.Equal({"Thông báo"}, Answering("OK", AddressOf screen.cmdSave.PerformClick)))
            Assert.True(screen.cmdSave.Visible)
        End Using
        Assert.Empty(Rooms("F01"))
    End Sub

    <Fact>
    Public Sub RefusesAnExistingCodeAndStaysInAddMode()
        AddRoom("D01", "Phòng một")
        Using screen = Open(Of frmTemplateDev)()
            screen.cmdAdd.PerformClick()
            screen.txtMa.Text = "D01"
            screen.txtTen.Text = "Phòng hai"
            ' A code already in the table is refused with "Thông báo". Lưu stays visible so the
            ' code can be changed, and D01 keeps its first name.
            Assert.Equal({"Thông báo"}, Answering("OK", AddressOf screen.cmdSave.PerformClick))
            Assert.True(screen.cmdSave.Visible)
        End Using
        Assert.Equal({"Phòng một"}, Rooms("D01"))
    End Sub

    <Fact>
    Public Sub ChecksTheLengthsOfCodeAndName()
        Using screen = Open(Of frmTemplateDev)()
            screen.cmdAdd.PerformClick()
            screen.txtMa.Text = "ABCDEF"
            screen.txtTen.Text = ""
            ' Both boxes are checked in one save: a six-character code is over the limit of 5, and
            ' an empty name is refused. Then a 51-character name is over the limit of 50.
            screen.cmdSave.PerformClick()
            Assert.Equal("Không được nhập quá 5 ký tự!", screen.ErrorProvider1.GetError(screen.txtMa))
            Assert.Equal("Bạn phải nhập dữ liệu!", screen.ErrorProvider1.GetError(screen.txtTen))
            screen.txtTen.Text = New String("x"c, 51)
            screen.cmdSave.PerformClick()
            Assert.Equal("Không được nhập quá 50 ký tự!", screen.ErrorProvider1.GetError(screen.txtTen))
            screen.txtMa.Text = "ABCDE"
            screen.txtTen.Text = New String("x"c, 50)
            ' Exactly 5 and 50 characters are within the limits, so this save goes through and
            ' ABCDE is stored once.
            Assert.Empty(Answering("OK", AddressOf screen.cmdSave.PerformClick))
        End Using
        Assert.Empty(Rooms("ABCDEF"))
        Assert.Equal(1, Rooms("ABCDE").Count)
    End Sub

    <Fact>
    Public Sub EditsTheNameOfARoomAlone()
        AddRoom("E01", "Phòng cũ")
        Using screen = Open(Of frmTemplateDev)()
            ClickRoom(screen, "E01")
            screen.cmdEdit.PerformClick()
            ' Only the name changes; the code stays E01, so the same row is updated.
            screen.txtTen.Text = "Phòng mới"
            Assert.Empty(Answering("OK", AddressOf screen.cmdSave.PerformClick))
        End Using
        Assert.Equal({"Phòng mới"}, Rooms("E01"))
    End Sub

    <Fact>
    Public Sub DeletesTheClickedRoom()
        AddRoom("X01", "Phòng xoá")
        AddRoom("X02", "Phòng giữ")
        Using screen = Open(Of frmTemplateDev)()
            ClickRoom(screen, "X01")
            ' Deleting X01 must leave X02 in place, which the checks at the end confirm.
            screen.cmdDelete.PerformClick()
            Assert.DoesNotContain("X01", Texts(Cells(screen.DataGridViewDM), "Mã phòng"))
            ' Sửa then works on the row that the grid now focuses, which the boxes show.
            Dim code = screen.txtMa.Text, name = screen.txtTen.Text
            screen.cmdEdit.PerformClick()
            screen.txtTen.Text = "Phòng sau khi xoá"
            Assert.Empty(Answering("OK", AddressOf screen.cmdSave.PerformClick))
            Assert.Equal({"Phòng sau khi xoá"}, Rooms(code))
            ' That row may be another test's, so its name goes back.
            UDB.Execute("UPDATE HR_DM_PHONG SET Phong = @p0 WHERE Ma_phong = @p1", name, code)
        End Using
        Assert.Empty(Rooms("X01"))
        Assert.Equal(1, Rooms("X02").Count)
    End Sub

    <Fact>
    Public Sub CancelWritesNothingAndLocksTheBoxes()
        Using screen = Open(Of frmTemplateDev)()
            screen.cmdAdd.PerformClick()
            screen.txtMa.Text = "C01"
            screen.txtTen.Text = "Phòng huỷ"
            ' Cancel after typing must lock the code box and bring Thêm back. The click on Lưu
            ' that follows must not store C01.
            screen.cmdCancel.PerformClick()
            Assert.False(screen.txtMa.Enabled)
            Assert.True(screen.cmdAdd.Visible)
            screen.cmdSave.PerformClick()
        End Using
        Assert.Empty(Rooms("C01"))
    End Sub

    <Fact>
    Public Sub ClosesOnThoat()
        ' Not in a Using, because Thoát is expected to dispose the screen itself.
        Dim screen = Open(Of frmTemplateDev)()
        screen.cmdClose.PerformClick()
        Assert.True(screen.IsDisposed)
    End Sub
End Class
