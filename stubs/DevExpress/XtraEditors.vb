' Stands in for DevExpress.XtraEditors (+ .Controls, .Repository) over the fitting WinForms controls.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors

    Public Class ImageListBoxControl
        Inherits ListBox
    End Class

    Public Class LabelControl
        Inherits Label
    End Class

    Public Class PanelControl
        Inherits Panel
        Implements ISupportInitialize

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class SimpleButton
        Inherits Button

        Private Shared ReadOnly tips As New ToolTip
        Private tipText As String = ""

        Public Property ToolTip As String
            Get
                Return tipText
            End Get
            Set(ByVal value As String)
                tipText = value
                tips.SetToolTip(Me, value)
            End Set
        End Property
    End Class

    ''' <summary>
    ''' A drop-down list over Properties.DataSource: the rows shown by DisplayMember, EditValue the
    ''' ValueMember of the chosen row, ItemIndex its position (-1 none). Binding a new DataSource
    ''' keeps EditValue (no row is picked by the binding itself).
    ''' </summary>
    Public Class LookUpEdit
        Inherits ComboBox

        Public Event EditValueChanged As EventHandler

        Private ReadOnly props As RepositoryItemLookUpEdit
        Private editValueHeld As Object
        Private binding As Boolean

        Public Sub New()
            props = New RepositoryItemLookUpEdit(Me)
            DropDownStyle = ComboBoxStyle.DropDownList
        End Sub

        Public ReadOnly Property Properties As RepositoryItemLookUpEdit
            Get
                Return props
            End Get
        End Property

        Public Property EditValue As Object
            Get
                Return If(SelectedIndex >= 0, SelectedValue, editValueHeld)
            End Get
            Set(ByVal value As Object)
                editValueHeld = value
                ' Without a DataSource, only the held value changes and no EditValueChanged is
                ' raised here; DevExpress raises it on every change of EditValue.
                If DataSource IsNot Nothing Then SelectedValue = value
            End Set
        End Property

        Public Property ItemIndex As Integer
            Get
                Return SelectedIndex
            End Get
            Set(ByVal value As Integer)
                SelectedIndex = value
            End Set
        End Property

        Public Function GetColumnValue(ByVal fieldName As String) As Object
            ' Only DataRowView items give a value, so any other kind of bound item yields Nothing
            ' here; DevExpress reads the field from any list item.
            Dim row As DataRowView = TryCast(SelectedItem, DataRowView)
            If row Is Nothing Then Return Nothing
            Return row(fieldName)
        End Function

        ''' <summary>
        ''' Changes the binding (DataSource, DisplayMember, ValueMember) without picking a row: the
        ''' row shown is the one whose ValueMember equals EditValue, if any, and no event is raised.
        ''' </summary>
        Friend Sub Rebind(ByVal change As Action)
            binding = True
            Try
                change()
                SelectedIndex = -1
                If editValueHeld IsNot Nothing AndAlso DataSource IsNot Nothing AndAlso ValueMember <> "" Then SelectedValue = editValueHeld
            Finally
                binding = False
            End Try
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If binding Then Exit Sub
            If SelectedIndex >= 0 Then editValueHeld = SelectedValue Else editValueHeld = Nothing
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Controls

    Public Enum BestFitMode
        BestFitResizePopup
    End Enum

    Public Enum ButtonPredefines
        Combo
    End Enum

    Public Enum SearchMode
        AutoComplete
    End Enum

    Public Class EditorButton
        Public ReadOnly Property Kind As ButtonPredefines

        Public Sub New(ByVal kind As ButtonPredefines)
            Me.Kind = kind
        End Sub
    End Class

    Public Class EditorButtonCollection
        Inherits ObjectModel.Collection(Of EditorButton)

        Public Sub AddRange(ByVal buttons As EditorButton())
            For Each b As EditorButton In buttons
                Add(b)
            Next
        End Sub
    End Class

    Public Class LookUpColumnInfo
        Public ReadOnly Property FieldName As String
        Public ReadOnly Property Caption As String
        Public ReadOnly Property Width As Integer
        Public ReadOnly Property Visible As Boolean

        ''' <summary>
        ''' formatType, formatString and alignment are dropped here, whereas DevExpress keeps them
        ''' for formatting and aligning the popup column.
        ''' </summary>
        Public Sub New(ByVal fieldName As String, ByVal caption As String, ByVal width As Integer, ByVal formatType As FormatType, ByVal formatString As String, ByVal visible As Boolean, ByVal alignment As HorzAlignment)
            Me.FieldName = fieldName
            Me.Caption = caption
            Me.Width = width
            Me.Visible = visible
        End Sub
    End Class

    Public Class LookUpColumnInfoCollection
        Inherits ObjectModel.Collection(Of LookUpColumnInfo)

        Public Sub AddRange(ByVal columns As LookUpColumnInfo())
            For Each c As LookUpColumnInfo In columns
                Add(c)
            Next
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Repository

    ''' <summary>The LookUpEdit's settings; data binding and row count go to the owning combo box.</summary>
    Public Class RepositoryItemLookUpEdit
        Implements ISupportInitialize

        Private ReadOnly owner As LookUpEdit

        Friend Sub New(ByVal owner As LookUpEdit)
            Me.owner = owner
        End Sub

        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property Buttons As New EditorButtonCollection
        ''' <summary>
        ''' Columns, Buttons, AutoSearchColumnIndex, BestFitMode and SearchMode are only stored
        ''' here; the combo box lists DisplayMember alone, while DevExpress builds its popup columns
        ''' and search from these settings.
        ''' </summary>
        Public ReadOnly Property Columns As New LookUpColumnInfoCollection
        Public Property AutoSearchColumnIndex As Integer
        Public Property BestFitMode As BestFitMode
        Public Property SearchMode As SearchMode

        Public Property DataSource As Object
            Get
                Return owner.DataSource
            End Get
            Set(ByVal value As Object)
                owner.Rebind(Sub() owner.DataSource = value)
            End Set
        End Property

        Public Property DisplayMember As String
            Get
                Return owner.DisplayMember
            End Get
            Set(ByVal value As String)
                owner.Rebind(Sub() owner.DisplayMember = value)
            End Set
        End Property

        Public Property ValueMember As String
            Get
                Return owner.ValueMember
            End Get
            Set(ByVal value As String)
                owner.Rebind(Sub() owner.ValueMember = value)
            End Set
        End Property

        Public Property DropDownRows As Integer
            Get
                Return owner.MaxDropDownItems
            End Get
            Set(ByVal value As Integer)
                owner.MaxDropDownItems = value
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        ''' <summary>Applies the appearance font the designer set.</summary>
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ' Only the font is applied here; the appearance colours stay unused, whereas
            ' DevExpress paints the editor with them.
            If Appearance.Options.UseFont AndAlso Appearance.Font IsNot Nothing Then owner.Font = Appearance.Font
        End Sub
    End Class

End Namespace
