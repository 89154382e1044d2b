''' <summary>frmTELVILIO_DMHocKyDangKy: the registration terms in PLAN_HocKyDangKy.</summary>
Public Class HocKyDangKyTests
    Implements IClassFixture(Of FreshDatabase)

    ''' <summary>
    ''' Worked out once for the class and used both when inserting terms and when picking Nam học in
    ''' the box, so the terms that the tests add and those that the screen saves share the current
    ''' year as text, such as "2026".
    ''' </summary>
    Private Shared ReadOnly Year As String = Date.Now.Year.ToString()

    ''' <summary>
    ''' Inserts a term straight into the table with Hoc_ky 1 and Chon_dang_ky 0. The dates go in as
    ''' dd/MM/yyyy text, the same form that the screen is expected to write back. Each test uses its
    ''' own Dot because the class fixture keeps one database for all its tests.
    ''' </summary>
    Private Shared Sub AddTerm(dot As Integer, tu As String, den As String)
        UDB.Execute("INSERT INTO PLAN_HocKyDangKy (Dot, Hoc_ky, Nam_hoc, Tu_ngay, Den_ngay, Chon_dang_ky) VALUES (@p0, 1, @p1, @p2, @p3, 0)", dot, Year, tu, den)
    End Sub

    ''' <summary>
    ''' Reads the stored rows of one Dot. The tests use it after the screen closes to check what was
    ''' really written.
    ''' </summary>
    Private Shared Function Terms(dot As Integer) As DataTable
        Return UDB.SelectTable("SELECT * FROM PLAN_HocKyDangKy WHERE Dot = @p0", dot)
    End Function

    ''' <summary>Picks a term's values, as a user does in the boxes.</summary>
    Private Shared Sub Enter(screen As frmTELVILIO_DMHocKyDangKy, dot As String, tu As Date, den As Date)
        ' Hoc_ky and Nam_hoc are picked by value: 1 and the class's Year, the same values that
        ' AddTerm stores.
        screen.cmbDot.Text = dot
        screen.cmbHoc_ky.SelectedValue = 1
        screen.cmbNam_hoc.SelectedValue = Year
        screen.dtpTu_ngay.Value = tu
        screen.dtpDen_ngay.Value = den
    End Sub

    ''' <summary>
    ''' First throws when no grid row has that Dot, so a missing term fails here. After CurrentCell
    ''' moves onto the row, the tests expect the boxes to show that term.
    ''' </summary>
    Private Shared Sub SelectTerm(screen As frmTELVILIO_DMHocKyDangKy, dot As Integer)
        Dim grid = screen.DataGridViewDM
        Dim row = grid.Rows.Cast(Of DataGridViewRow)().First(Function(r) CInt(r.Cells("Dot").Value) = dot)
        grid.CurrentCell = row.Cells("Dot")
    End Sub

    <Fact>
    Public Sub ListsTheTermsAndShowsTheSelectedOne()
        ' Dates are day first: this term runs from 1 February to 30 June 2027, and the pickers
        ' must show the same text.
        AddTerm(1, "01/02/2027", "30/06/2027")
        Using screen = Open(Of frmTELVILIO_DMHocKyDangKy)()
            SelectTerm(screen, 1)
            Assert.Equal("1", screen.cmbDot.Text)
            Assert.Equal("01/02/2027", screen.dtpTu_ngay.Text)
            Assert.Equal("30/06/2027", screen.dtpDen_ngay.Text)
        End Using
    End Sub

    <Fact>
    Public Sub AddsATerm()
        Using screen = Open(Of frmTELVILIO_DMHocKyDangKy)()
            screen.cmdAdd.PerformClick()
            Enter(screen, "2", New Date(2026, 9, 1), New Date(2026, 12, 31))
            Assert.Empty(Answering("OK", AddressOf screen.cmdSave.PerformClick))
            Assert.Contains(screen.DataGridViewDM.Rows.Cast(Of DataGridViewRow)(), Function(r) CInt(r.Cells("Dot").Value) = 2)
        End Using
        ' Single fails unless exactly one row was written for Dot 2. Hoc_ky is turned into text so
        ' that all four values compare as strings. For example, 1 September 2026 must be stored as
        ' "01/09/2026".
        Dim term = Terms(2).Rows.Cast(Of DataRow)().Single()
        Assert.Equal({"1", Year, "01/09/2026", "31/12/2026"}, {term("Hoc_ky").ToString(), term("Nam_hoc"), term("Tu_ngay"), term("Den_ngay")})
    End Sub

    <Fact>
    Public Sub TellsWhenTheDatabaseRefusesASave()
        Using screen = Open(Of frmTELVILIO_DMHocKyDangKy)()
            screen.cmdAdd.PerformClick()
            Enter(screen, "8", New Date(2026, 9, 1), New Date(2026, 12, 31))
            ' The save runs inside WithoutTable for PLAN_HocKyDangKy. The screen must report it
            ' under the caption "Thông báo" and stay in edit mode, with Lưu still visible.
            WithoutTable("PLAN_HocKyDangKy", Sub() Assert.Equal({"Thông báo"}, Answering("OK", AddressOf screen.cmdSave.PerformClick)))
            Assert.True(screen.cmdSave.Visible)
        End Using
        Assert.Equal(0, Terms(8).Rows.Count)
    End Sub

    <Fact>
    Public Sub RefusesMissingValuesAndARangeThatDoesNotEndLater()
        Using screen = Open(Of frmTELVILIO_DMHocKyDangKy)()
            screen.cmdAdd.PerformClick()
            Enter(screen, "", New Date(2026, 9, 1), New Date(2026, 12, 31))
            screen.cmdSave.PerformClick()
            Assert.Equal("Bạn phải nhập dữ liệu!", screen.ErrorProvider1.GetError(screen.cmbDot))
            ' Equal start and end dates are refused as well. The end must be strictly later, so 1
            ' September to 1 September fails on the end picker.
            Enter(screen, "3", New Date(2026, 9, 1), New Date(2026, 9, 1))
            screen.cmdSave.PerformClick()
            Assert.Equal("Giá trị 1 phải nhỏ hơn giá trị 2!", screen.ErrorProvider1.GetError(screen.dtpDen_ngay))
        End Using
        Assert.Equal(0, Terms(3).Rows.Count)
    End Sub

    <Fact>
    Public Sub RefusesATermThatExists()
        AddTerm(4, "01/09/2026", "31/12/2026")
        Using screen = Open(Of frmTELVILIO_DMHocKyDangKy)()
            screen.cmdAdd.PerformClick()
            ' Same Dot, Hoc_ky and Nam_hoc as the stored term, so only the dates differ from it.
            Enter(screen, "4", New Date(2027, 1, 1), New Date(2027, 5, 31))
            Assert.Equal({"Thông báo"}, Answering("OK", AddressOf screen.cmdSave.PerformClick))
        End Using
        ' Still one row for Dot 4, so no second term with the 2027 dates was added.
        Assert.Equal(1, Terms(4).Rows.Count)
    End Sub

    <Fact>
    Public Sub EditsTheDatesOfATerm()
        AddTerm(5, "01/09/2026", "31/12/2026")
        Using screen = Open(Of frmTELVILIO_DMHocKyDangKy)()
            SelectTerm(screen, 5)
            screen.cmdEdit.PerformClick()
            screen.dtpDen_ngay.Value = New Date(2027, 1, 15)
            Assert.Empty(Answering("OK", AddressOf screen.cmdSave.PerformClick))
            ' Selecting the term again reads it back through the grid after the save. The check
            ' does not just look at the value that was typed.
            SelectTerm(screen, 5)
            Assert.Equal("15/01/2027", screen.dtpDen_ngay.Text)
        End Using
        Assert.Equal("15/01/2027", Terms(5).Rows(0)("Den_ngay"))
    End Sub

    <Fact>
    Public Sub DeletesTheSelectedTerm()
        AddTerm(6, "01/09/2026", "31/12/2026")
        Using screen = Open(Of frmTELVILIO_DMHocKyDangKy)()
            SelectTerm(screen, 6)
            Assert.Empty(Answering("OK", AddressOf screen.cmdDelete.PerformClick))
        End Using
        Assert.Equal(0, Terms(6).Rows.Count)
    End Sub

    <Fact>
    Public Sub CancelWritesNothingAndLocksTheBoxes()
        Using screen = Open(Of frmTELVILIO_DMHocKyDangKy)()
            screen.cmdAdd.PerformClick()
            Enter(screen, "7", New Date(2026, 9, 1), New Date(2026, 12, 31))
            ' Cancel must leave the boxes locked and bring Thêm back. The later click on Lưu then
            ' checks that a save after Cancel writes nothing for Dot 7.
            screen.cmdCancel.PerformClick()
            Assert.False(screen.cmbDot.Enabled)
            Assert.True(screen.cmdAdd.Visible)
            screen.cmdSave.PerformClick()
        End Using
        Assert.Equal(0, Terms(7).Rows.Count)
    End Sub

    <Fact>
    Public Sub ClosesOnThoat()
        ' No Using here, because Thoát is expected to dispose the form itself, which IsDisposed
        ' checks.
        Dim screen = Open(Of frmTELVILIO_DMHocKyDangKy)()
        screen.cmdClose.PerformClick()
        Assert.True(screen.IsDisposed)
    End Sub
End Class
