' Stand-in for DevExpress (not served by any registry here): the appearance types and the enums
' that the screens' designers set, written from those callers.
Namespace DevExpress.Utils
    Public Enum HorzAlignment
        Center
    End Enum

    ''' <summary>
    ''' Font and text options of a control or of a part of a grid. A font set here is applied to
    ''' the owner control, where there is one.
    ''' </summary>
    Public Class AppearanceObject
        Private ReadOnly owner As Control

        Public Sub New(Optional owner As Control = Nothing)
            Me.owner = owner
        End Sub

        Public ReadOnly Property Options As New AppearanceOptions
        Public ReadOnly Property TextOptions As New TextOptions

        Public WriteOnly Property Font As Font
            Set(value As Font)
                If owner IsNot Nothing Then owner.Font = value
            End Set
        End Property
    End Class

    Public Class AppearanceOptions
        Public Property UseFont As Boolean
        Public Property UseTextOptions As Boolean
    End Class

    Public Class TextOptions
        Public Property HAlignment As HorzAlignment
    End Class
End Namespace

Namespace DevExpress.Data
    Public Enum SummaryItemType
        None
    End Enum

    Public Enum ColumnSortOrder
        Ascending
    End Enum
End Namespace
