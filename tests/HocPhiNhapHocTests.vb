Imports DevExpress.XtraGrid

''' <summary>
''' The four HocPhiNhapHoc screens: intake fees by Hệ, a second key and Nam tuyển sinh, edited in the
''' grid. Each case names the screen, its table, the key field and the captions that show it.
''' </summary>
Public Class HocPhiNhapHocTests
    Implements IClassFixture(Of FreshDatabase)

    ''' <summary>
    ''' There is one case per screen. Each names the screen type, its table and the key column, the
    ''' key's captions in the list and while editing, the name and id of one key row, and the amount
    ''' column with its caption. The tests store that id and expect that name on screen, for example
    ''' 3 and Hàn.
    ''' </summary>
    Public Shared ReadOnly Property Screens As New TheoryData(Of Screen) From {
        New Screen(GetType(frmTELVILIO_DM_HocPhiNhapHoc_ChuyenNganh), "STU_HocPhiNhapHoc_ChuyenNganh", "ID_chuyen_nganh", "Chuyên ngành", "Nghề đào tạo", "Hàn", 3, "Phan_tram_mien_giam", "Phần trăm miễn giảm"),
        New Screen(GetType(frmTELVILIO_DM_HocPhiNhapHoc_DoiTuong), "STU_HocPhiNhapHoc_DoiTuong", "ID_dt", "Đối tượng", "Đối tượng", "Hộ nghèo", 3, "Phan_tram_mien_giam", "Phần trăm miễn giảm"),
        New Screen(GetType(frmTELVILIO_DM_HocPhiNhapHoc_KhuVuc), "STU_HocPhiNhapHoc_KhuVuc", "ID_kv", "Khu vực", "Khu vực", "Khu vực 2", 2, "So_tien", "Định mức"),
        New Screen(GetType(frmTELVILIO_DM_HocPhiNhapHoc_TrinhDoTN), "STU_HocPhiNhapHoc_TrinhDoTN", "ID_trinh_do", "Trình độ đào tạo", "Trình độ đào tạo", "Tốt nghiệp THPT", 2, "Phan_tram_mien_giam", "Phần trăm miễn giảm")}

    Public Class Screen
        Public ReadOnly Type As Type, Table, Key, ListCaption, EditCaption, KeyName As String, KeyId As Integer, Amount, AmountCaption As String

        Public Sub New(type As Type, table As String, key As String, listCaption As String, editCaption As String, keyName As String, keyId As Integer, amount As String, amountCaption As String)
            Me.Type = type : Me.Table = table : Me.Key = key : Me.ListCaption = listCaption : Me.EditCaption = editCaption
            Me.KeyName = keyName : Me.KeyId = keyId : Me.Amount = amount : Me.AmountCaption = amountCaption
        End Sub

        ''' <summary>
        ''' Gives each theory case the screen's type name, so test results tell the four screens
        ''' apart.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return Type.Name
        End Function

        Public Function Open() As Form
            ' CreateInstance returns Object, and the assignment relies on late conversion to Form.
            ' Show raises the form's Load before the grid is read.
            Dim form As Form = Activator.CreateInstance(Type)
            form.Show()
            Pump()
            Return form
        End Function

        Public Sub AddFee(year As Integer, fee As Integer)
            ' Table and column names come from the case and are joined into the text; only the
            ' values are parameters. ID_he is always 10, the Hệ that the list is expected to show
            ' as Cao đẳng.
            UDB.Execute("INSERT INTO " & Table & " (ID_he, " & Key & ", Nam_tuyen_sinh, " & Amount & ") VALUES (10, @p0, @p1, @p2)", KeyId, year, fee)
        End Sub

        ''' <summary>The (ID_he, key, amount) rows of that intake year.</summary>
        Public Function Fees(year As Integer) As List(Of String)
            ' Each row becomes its values joined by commas. For example, ID_he 10, key 3 and
            ' amount 45 give "10,3,45", so a whole row compares as one string.
            Return UDB.SelectTable("SELECT ID_he, " & Key & ", " & Amount & " FROM " & Table & " WHERE Nam_tuyen_sinh = @p0", year).
                Rows.Cast(Of DataRow)().Select(Function(r) String.Join(",", r.ItemArray)).ToList()
        End Function

        ''' <summary>
        ''' Looks the grid up by name among the form's own controls and hands it to Cells. The
        ''' result is the DataGridView that the tests read and edit.
        ''' </summary>
        Public Function Grid(form As Form) As DataGridView
            Return Cells(CType(form.Controls("grcDanhSach"), GridControl))
        End Function

        ''' <summary>
        ''' Buttons are found by name among the items of ToolStrip1, such as btnXoa and btnRefresh.
        ''' </summary>
        Public Function Button(form As Form, name As String) As ToolStripItem
            Return CType(form.Controls("ToolStrip1"), ToolStrip).Items(name)
        End Function
    End Class

    <Theory, MemberData(NameOf(Screens))>
    Public Sub ListsTheFeesByName(screen As Screen)
        screen.AddFee(2021, 30)
        Using form = screen.Open()
            Dim grid = screen.Grid(form)
            Dim row = FocusRow(grid, "Năm tuyển sinh", "2021")
            ' The fee added for 2021 must show Cao đẳng for ID_he 10, the case's key name and 30.
            ' The grid stays read-only until editing starts.
            Assert.Equal({"Cao đẳng", screen.KeyName, "30"}, {Texts(grid, "Tên hệ")(row), Texts(grid, screen.ListCaption)(row), Texts(grid, screen.AmountCaption)(row)})
            Assert.True(grid.ReadOnly)
        End Using
    End Sub

    <Theory, MemberData(NameOf(Screens))>
    Public Sub AddsAFeeInTheNewRowForThisYear(screen As Screen)
        Dim year = Date.Now.Year
        Using form = screen.Open()
            Dim grid = screen.Grid(form)
            ' A double click opens a new row at index 0. The test expects that row to carry the
            ' current year once Tên hệ is set.
            Raise(grid, "OnDoubleClick", EventArgs.Empty)
            SetCell(grid, 0, "Tên hệ", "Trung cấp")
            Assert.Equal(year.ToString(), Texts(grid, "Năm tuyển sinh")(0))
            SetCell(grid, 0, screen.EditCaption, screen.KeyName)
            SetCell(grid, 0, screen.AmountCaption, "25")
            ' Enter on the grid saves the new row. The expected result is no message and a grid
            ' that is read-only again.
            Assert.Empty(Answering("OK", Sub() Raise(grid, "OnKeyDown", New KeyEventArgs(Keys.Enter))))
            Assert.True(grid.ReadOnly)
        End Using
        ' Choosing Trung cấp stores ID_he 11, so the row reads "11,<key id>,25", for example
        ' "11,3,25" in the Hàn case.
        Assert.Equal({"11," & screen.KeyId & ",25"}, screen.Fees(year))
    End Sub

    <Theory, MemberData(NameOf(Screens))>
    Public Sub EditsAFeeOnceEnterMakesTheGridEditable(screen As Screen)
        screen.AddFee(2022, 30)
        Using form = screen.Open()
            Dim grid = screen.Grid(form)
            FocusRow(grid, "Năm tuyển sinh", "2022")
            ' Enter on an existing row makes the grid editable. The edited row's index is then
            ' found again from the year column instead of being assumed.
            Raise(grid, "OnKeyDown", New KeyEventArgs(Keys.Enter))
            SetCell(grid, Texts(grid, "Năm tuyển sinh").IndexOf("2022"), screen.AmountCaption, "45")
            ' Moving focus from the edited row to the row with a blank year is where the change is
            ' expected to be saved, with no message.
            Assert.Empty(Answering("OK", Sub() FocusRow(grid, "Năm tuyển sinh", "")))
        End Using
        Assert.Equal({"10," & screen.KeyId & ",45"}, screen.Fees(2022))
    End Sub

    <Theory, MemberData(NameOf(Screens))>
    Public Sub EditingTheYearMovesTheFee(screen As Screen)
        ' Last year's fee is moved to next year, for example 2025 to 2027 when run in 2026. The
        ' old year must end up empty and the new year must hold the same row, so the edit changes
        ' the year instead of adding a copy.
        Dim year = Date.Now.Year - 1
        screen.AddFee(year, 30)
        Using form = screen.Open()
            Dim grid = screen.Grid(form)
            FocusRow(grid, "Năm tuyển sinh", year.ToString())
            Raise(grid, "OnKeyDown", New KeyEventArgs(Keys.Enter))
            SetCell(grid, Texts(grid, "Năm tuyển sinh").IndexOf(year.ToString()), "Năm tuyển sinh", (year + 2).ToString())
            Assert.Empty(Answering("OK", Sub() FocusRow(grid, "Năm tuyển sinh", "")))
        End Using
        Assert.Empty(screen.Fees(year))
        Assert.Equal({"10," & screen.KeyId & ",30"}, screen.Fees(year + 2))
    End Sub

    <Theory, MemberData(NameOf(Screens))>
    Public Sub DeletesAFeeOnlyWhenConfirmed(screen As Screen)
        screen.AddFee(2023, 30)
        Using form = screen.Open()
            FocusRow(screen.Grid(form), "Năm tuyển sinh", "2023")
            Dim xoa = screen.Button(form, "btnXoa")
            ' Both answers get the same "Lưu ý" question. No leaves the 2023 row stored; Yes
            ' removes it from the grid and from the table.
            Assert.Equal({"Lưu ý"}, Answering("No", AddressOf xoa.PerformClick))
            Assert.Equal(1, screen.Fees(2023).Count)
            Assert.Equal({"Lưu ý"}, Answering("Yes", AddressOf xoa.PerformClick))
            Assert.DoesNotContain("2023", Texts(screen.Grid(form), "Năm tuyển sinh"))
        End Using
        Assert.Empty(screen.Fees(2023))
    End Sub

    <Theory, MemberData(NameOf(Screens))>
    Public Sub RefreshShowsFeesAddedSinceOpening(screen As Screen)
        Using form = screen.Open()
            ' The fee is written after the form opened, so it reaches the grid only through
            ' btnRefresh.
            screen.AddFee(2024, 30)
            screen.Button(form, "btnRefresh").PerformClick()
            Assert.Contains("2024", Texts(screen.Grid(form), "Năm tuyển sinh"))
        End Using
    End Sub
End Class
