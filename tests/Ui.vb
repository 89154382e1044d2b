Imports System.IO
Imports System.Reflection
Imports DevExpress.XtraGrid

' One database file is shared, so the test classes run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>A test class that uses it starts from a fresh stand-in database.</summary>
Public Class FreshDatabase
    Public Sub New()
        File.Delete(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "tests.db"))
    End Sub
End Class

''' <summary>Drives the screens as a user does.</summary>
Module Ui
    Function Open(Of T As {Form, New})() As T
        Dim screen As New T
        screen.Show()
        Pump()
        Return screen
    End Function

    ''' <summary>Lets the screen handle what is waiting, such as a grid's posted row.</summary>
    Sub Pump()
        For i = 1 To 5
            Application.DoEvents()
        Next
    End Sub

    ''' <summary>Runs act, pressing that button on every message box it shows; returns their titles.</summary>
    Function Answering(button As String, act As Action) As List(Of String)
        Dim boxes As New List(Of Form)
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick,
                Sub()
                    Dim box = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal)
                    If box Is Nothing OrElse boxes.Contains(box) Then Return
                    boxes.Add(box)
                    box.Controls.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = button).PerformClick()
                End Sub
            timer.Start()
            act()
            Pump()
        End Using
        Return boxes.Select(Function(box) box.Text).ToList()
    End Function

    ''' <summary>Runs act while the table is missing, so that the database refuses the screen's SQL.</summary>
    Sub WithoutTable(table As String, act As Action)
        UDB.Execute("ALTER TABLE " & table & " RENAME TO Missing")
        Try
            act()
        Finally
            UDB.Execute("ALTER TABLE Missing RENAME TO " & table)
        End Try
    End Sub

    ''' <summary>A user's click, double-click or key press on a control.</summary>
    Sub Raise(target As Control, handler As String, e As EventArgs)
        target.GetType().GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, {e.GetType()}, Nothing).Invoke(target, {e})
        Pump()
    End Sub

    ''' <summary>The cells that a grid control shows.</summary>
    Function Cells(grid As GridControl) As DataGridView
        Return grid.Controls.OfType(Of DataGridView)().Single()
    End Function

    Function Column(grid As DataGridView, caption As String) As Integer
        Return grid.Columns.Cast(Of DataGridViewColumn)().Single(Function(c) c.HeaderText = caption).Index
    End Function

    Function Texts(grid As DataGridView, caption As String) As List(Of String)
        Dim index = Column(grid, caption)
        Return grid.Rows.Cast(Of DataGridViewRow)().Select(Function(row) Convert.ToString(row.Cells(index).Value)).ToList()
    End Function

    ''' <summary>Focuses the row that shows text under caption and returns its index.</summary>
    Function FocusRow(grid As DataGridView, caption As String, text As String) As Integer
        Dim index = Texts(grid, caption).IndexOf(text)
        grid.CurrentCell = grid(Column(grid, caption), index)
        Pump()
        Return index
    End Function

    ''' <summary>Types or picks a value in a cell, as a user does.</summary>
    Sub SetCell(grid As DataGridView, row As Integer, caption As String, value As Object)
        grid.CurrentCell = grid(Column(grid, caption), row)
        grid.CurrentCell.Value = value
    End Sub
End Module
