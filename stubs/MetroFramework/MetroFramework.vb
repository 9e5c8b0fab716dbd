' Stand-in for the MetroFramework (MetroModernUI) library: only the members that the
' installer's forms use, each control on its plain Windows Forms counterpart.
Imports System.Drawing
Imports System.Windows.Forms

Namespace MetroFramework

    Public Enum MetroColorStyle
        White
        Green
    End Enum

    Public Enum MetroThemeStyle
        Light
    End Enum

    Public Enum MetroLinkWeight
        Light
    End Enum

    Public Enum MetroLabelSize
        Tall
    End Enum

    Public Enum MetroTextBoxSize
        Medium
    End Enum

    Public NotInheritable Class MetroMessageBox
        Public Shared Function Show(owner As IWin32Window, message As String, title As String, buttons As MessageBoxButtons, icon As MessageBoxIcon) As DialogResult
            Return MessageBox.Show(owner, message, title, buttons, icon)
        End Function
    End Class

End Namespace

Namespace MetroFramework.Forms

    Public Class MetroForm
        Inherits Form

        Public Property Style As MetroColorStyle

        Public Property Resizable As Boolean
            Get
                Return FormBorderStyle = FormBorderStyle.Sizable
            End Get
            Set(value As Boolean)
                FormBorderStyle = If(value, FormBorderStyle.Sizable, FormBorderStyle.FixedSingle)
            End Set
        End Property
    End Class

End Namespace

Namespace MetroFramework.Controls

    Public Class MetroTabControl
        Inherits TabControl

        Public Property Style As MetroColorStyle
        Public Property UseSelectable As Boolean
        Public Property TextAlign As ContentAlignment
    End Class

    Public Class MetroTabPage
        Inherits TabPage

        Public Property HorizontalScrollbarBarColor As Boolean
        Public Property HorizontalScrollbarHighlightOnWheel As Boolean
        Public Property HorizontalScrollbarSize As Integer
        Public Property VerticalScrollbarBarColor As Boolean
        Public Property VerticalScrollbarHighlightOnWheel As Boolean
        Public Property VerticalScrollbarSize As Integer
    End Class

    Public Class MetroPanel
        Inherits Panel

        Public Property HorizontalScrollbarBarColor As Boolean
        Public Property HorizontalScrollbarHighlightOnWheel As Boolean
        Public Property HorizontalScrollbarSize As Integer
        Public Property VerticalScrollbarBarColor As Boolean
        Public Property VerticalScrollbarHighlightOnWheel As Boolean
        Public Property VerticalScrollbarSize As Integer
    End Class

    Public Class MetroLabel
        Inherits Label

        Public Property FontSize As MetroLabelSize
        Public Property UseCustomForeColor As Boolean
    End Class

    Public Class MetroToggle
        Inherits CheckBox

        Public Property DisplayStatus As Boolean
        Public Property FontWeight As MetroLinkWeight
        Public Property Style As MetroColorStyle
        Public Property UseSelectable As Boolean
    End Class

    Public Class MetroTile
        Inherits Button

        Public Property ActiveControl As Control
        Public Property Style As MetroColorStyle
        Public Property Theme As MetroThemeStyle
        Public Property UseCustomForeColor As Boolean
        Public Property UseSelectable As Boolean
        Public Property UseTileImage As Boolean

        Public Property TileImage As Image
            Get
                Return Image
            End Get
            Set(value As Image)
                Image = value
            End Set
        End Property

        Public Property TileImageAlign As ContentAlignment
            Get
                Return ImageAlign
            End Get
            Set(value As ContentAlignment)
                ImageAlign = value
            End Set
        End Property
    End Class

    Public Class MetroTextBox
        Inherits TextBox

        Public Property FontSize As MetroTextBoxSize
        Public Property Style As MetroColorStyle
        Public Property UseSelectable As Boolean
    End Class

End Namespace
