' Stand-in for the DevExpress XtraEditors (not served by any registry here): each editor behaves as
' the WinForms control it inherits, with the members that the screens call.
Imports DevExpress.Utils

Namespace DevExpress.XtraEditors
    Public Class XtraForm
        Inherits Form
    End Class

    Public Class TextEdit
        Inherits TextBox

        Public ReadOnly Property Properties As Repository.RepositoryItemTextEdit

        Public Sub New()
            Properties = New Repository.RepositoryItemTextEdit(Me)
        End Sub
    End Class

    Public Class LabelControl
        Inherits Label

        Public ReadOnly Property Appearance As AppearanceObject

        Public Sub New()
            AutoSize = True
            Appearance = New AppearanceObject(Me)
        End Sub
    End Class

    Public Class SimpleButton
        Inherits Button

        Public ReadOnly Property Appearance As AppearanceObject

        Public Sub New()
            Appearance = New AppearanceObject(Me)
        End Sub
    End Class

    Public Class PanelControl
        Inherits Panel
        Implements ISupportInitialize

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraEditors.DXErrorProvider
    Public Class DXErrorProvider
        Inherits ErrorProvider

        Public Sub New(container As IContainer)
            MyBase.New(container)
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Controls
    Public Enum CheckStyles
        Standard
    End Enum
End Namespace

Namespace DevExpress.XtraEditors.Repository
    ''' <summary>The settings of an editor, for a TextEdit or for the cells of a grid column.</summary>
    Public MustInherit Class RepositoryItem
        Implements ISupportInitialize

        Public Property Name As String
        ''' <summary>
        ''' Only stored and never read here, while DevExpress sizes the editor's height by it.
        ''' </summary>
        Public Property AutoHeight As Boolean

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RepositoryItemTextEdit
        Inherits RepositoryItem

        Public ReadOnly Property Appearance As AppearanceObject

        Public Sub New(Optional owner As Control = Nothing)
            Appearance = New AppearanceObject(owner)
        End Sub
    End Class

    Public Class RepositoryItemCheckEdit
        Inherits RepositoryItem

        Public Property CheckStyle As Controls.CheckStyles
    End Class

    ''' <summary>
    ''' Stores the ValueMember of a DataSource row and shows its DisplayMember; the user picks a
    ''' row by its text.
    ''' </summary>
    Public Class RepositoryItemLookUpEdit
        Inherits RepositoryItem

        ''' <summary>
        ''' Typed as DataTable in this stub, while DevExpress takes any object as the data source.
        ''' </summary>
        Public Property DataSource As DataTable
        Public Property ValueMember As String
        Public Property DisplayMember As String

        Friend Function Texts() As String()
            Return DataSource.Rows.Cast(Of DataRow).Select(Function(row) row(DisplayMember).ToString()).ToArray()
        End Function

        Friend Function TextOf(value As Object) As String
            Dim found = DataSource.Rows.Cast(Of DataRow).FirstOrDefault(Function(row) row(ValueMember).ToString() = Convert.ToString(value))
            Return If(found Is Nothing, Nothing, found(DisplayMember).ToString())
        End Function

        Friend Function ValueOf(text As Object) As Object
            Dim found = DataSource.Rows.Cast(Of DataRow).FirstOrDefault(Function(row) row(DisplayMember).ToString() = Convert.ToString(text))
            Return If(found Is Nothing, DBNull.Value, found(ValueMember))
        End Function
    End Class
End Namespace
