' Stands in for DevExpress.Utils (appearance settings, tooltips, enums) as the program uses it.
Imports System.ComponentModel

Namespace DevExpress.Utils

    ''' <summary>Colours and font of a DevExpress element; kept as set.</summary>
    Public Class AppearanceObject
        ''' <summary>
        ''' Setting a colour or the font leaves the matching Options flag unchanged here; in
        ''' DevExpress, setting it turns that Use flag on.
        ''' </summary>
        Public Property BackColor As Color
        Public Property BackColor2 As Color
        Public Property BorderColor As Color
        Public Property Font As Font
        Public Property ForeColor As Color
        Public ReadOnly Property Options As New AppearanceOptions
    End Class

    Public Class AppearanceOptions
        Public Property UseBackColor As Boolean
        Public Property UseBorderColor As Boolean
        Public Property UseFont As Boolean
        Public Property UseForeColor As Boolean
    End Class

    Public Enum DefaultBoolean
        [True]
        [False]
        [Default]
    End Enum

    Public Enum FormatType
        None
    End Enum

    Public Enum HorzAlignment
        Near
    End Enum

    Public Class ToolTipItem
        Public Property Text As String = ""
        Public Property LeftIndent As Integer
    End Class

    Public Class ToolTipTitleItem
        Inherits ToolTipItem
    End Class

    Public Class ToolTipItemCollection
        Inherits ObjectModel.Collection(Of ToolTipItem)
    End Class

    Public Class SuperToolTip
        Public ReadOnly Property Items As New ToolTipItemCollection
    End Class

    ''' <summary>Shows a SuperToolTip (its items' texts, one a line) through a WinForms ToolTip.</summary>
    Public Class ToolTipController
        Inherits Component

        Private ReadOnly tip As New ToolTip

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Sub SetSuperTip(ByVal control As Control, ByVal superTip As SuperToolTip)
            tip.SetToolTip(control, String.Join(vbCrLf, superTip.Items.Select(Function(i) i.Text)))
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then tip.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
