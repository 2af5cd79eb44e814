' Stands in for Nevron User Interface for .NET controls (namespace Nevron.UI.WinForm.Controls): each is the WinForms control that fits, with the look-only properties stored.
Imports System.Drawing
Imports System.Windows.Forms

Namespace Nevron.UI.WinForm.Controls
    Public Enum ColorScheme
        Office2010Blue = 30
        Office2010Black = 32
    End Enum

    ''' <summary>
    ''' These colors are only held: no control in this stub draws with them, so setting them changes
    ''' nothing on screen.
    ''' </summary>
    Public Class NPalette
        Public Property BaseScheme As ColorScheme
        Public Property Scheme As ColorScheme
        Public Property CheckedDark As Color
        Public Property CheckedLight As Color
        Public Property Control As Color
        Public Property ControlBorder As Color
        Public Property ControlDark As Color
        Public Property ControlLight As Color
        Public Property ControlText As Color
        Public Property Highlight As Color
        Public Property HighlightDark As Color
        Public Property HighlightLight As Color
        Public Property HighlightText As Color
        Public Property Menu As Color
        Public Property MenuText As Color
        Public Property PressedDark As Color
        Public Property PressedLight As Color
        Public Property SecondaryBorder As Color
        Public Property SelectedBorder As Color
        Public Property Window As Color
        Public Property WindowText As Color
    End Class

    Public Class NButtonProperties
        Public Property BorderOffset As Integer
    End Class

    Public Class NButton
        Inherits Button
    End Class

    Public Class NCheckBox
        Inherits CheckBox
        Public ReadOnly Property ButtonProperties As New NButtonProperties
        Public ReadOnly Property Palette As New NPalette
    End Class

    Public Class NComboBox
        Inherits ComboBox
    End Class

    Public Class NDateTimePicker
        Inherits DateTimePicker
    End Class

    Public Class NGroupBox
        Inherits GroupBox
        Public Property ImageIndex As Integer = -1
    End Class

    Public Class NNumericUpDown
        Inherits NumericUpDown
        Public ReadOnly Property Palette As New NPalette
    End Class

    Public Class NTextBox
        Inherits TextBox
    End Class
End Namespace
