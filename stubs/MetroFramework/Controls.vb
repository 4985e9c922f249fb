' Stand-in for the MetroFramework UI library, serving only the members the program uses.
' Each control is the matching Windows Forms control plus the Metro properties the program sets;
' FontSize/FontWeight pick the control's font, the other Metro properties are only kept.
Namespace MetroFramework.Controls

    Public Class MetroButton
        Inherits Button

        Private _fontSize As MetroButtonSize = MetroButtonSize.Small
        Private _fontWeight As MetroButtonWeight = MetroButtonWeight.Bold

        Public Sub New()
            Font = MetroFonts.Create(_fontSize, _fontWeight)
        End Sub

        Public Property FontSize As MetroButtonSize
            Get
                Return _fontSize
            End Get
            Set(value As MetroButtonSize)
                _fontSize = value
                Font = MetroFonts.Create(_fontSize, _fontWeight)
            End Set
        End Property

        Public Property FontWeight As MetroButtonWeight
            Get
                Return _fontWeight
            End Get
            Set(value As MetroButtonWeight)
                _fontWeight = value
                Font = MetroFonts.Create(_fontSize, _fontWeight)
            End Set
        End Property

        Public Property Style As MetroColorStyle
        Public Property Theme As MetroThemeStyle
        Public Property UseCustomBackColor As Boolean
        Public Property UseCustomForeColor As Boolean
        Public Property UseSelectable As Boolean
        Public Property UseStyleColors As Boolean
    End Class

    Public Class MetroLabel
        Inherits Label

        Private _fontSize As MetroLabelSize = MetroLabelSize.Medium
        Private _fontWeight As MetroLabelWeight = MetroLabelWeight.Light

        Public Sub New()
            Font = MetroFonts.Create(_fontSize, _fontWeight)
        End Sub

        Public Property FontSize As MetroLabelSize
            Get
                Return _fontSize
            End Get
            Set(value As MetroLabelSize)
                _fontSize = value
                Font = MetroFonts.Create(_fontSize, _fontWeight)
            End Set
        End Property

        Public Property FontWeight As MetroLabelWeight
            Get
                Return _fontWeight
            End Get
            Set(value As MetroLabelWeight)
                _fontWeight = value
                Font = MetroFonts.Create(_fontSize, _fontWeight)
            End Set
        End Property

        Public Property Style As MetroColorStyle
        Public Property Theme As MetroThemeStyle
        Public Property UseCustomBackColor As Boolean
        Public Property UseCustomForeColor As Boolean
        Public Property UseStyleColors As Boolean
    End Class

    Public Class MetroPanel
        Inherits Panel

        Public Property Style As MetroColorStyle
        Public Property Theme As MetroThemeStyle
        Public Property UseCustomBackColor As Boolean
        Public Property UseCustomForeColor As Boolean
        Public Property HorizontalScrollbarBarColor As Boolean
        Public Property HorizontalScrollbarHighlightOnWheel As Boolean
        Public Property HorizontalScrollbarSize As Integer
        Public Property VerticalScrollbarBarColor As Boolean
        Public Property VerticalScrollbarHighlightOnWheel As Boolean
        Public Property VerticalScrollbarSize As Integer
    End Class

    ' A tile is a button whose TileImage is shown as the button image when UseTileImage is set.
    Public Class MetroTile
        Inherits Button

        Private _tileImage As Image
        Private _useTileImage As Boolean
        Private _textSize As MetroTileTextSize = MetroTileTextSize.Medium
        Private _textWeight As MetroTileTextWeight = MetroTileTextWeight.Light

        Public Sub New()
            Font = MetroFonts.Create(_textSize, _textWeight)
        End Sub

        Public Property TileImage As Image
            Get
                Return _tileImage
            End Get
            Set(value As Image)
                _tileImage = value
                Image = If(_useTileImage, _tileImage, Nothing)
            End Set
        End Property

        Public Property UseTileImage As Boolean
            Get
                Return _useTileImage
            End Get
            Set(value As Boolean)
                _useTileImage = value
                Image = If(_useTileImage, _tileImage, Nothing)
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

        Public Property TileTextFontSize As MetroTileTextSize
            Get
                Return _textSize
            End Get
            Set(value As MetroTileTextSize)
                _textSize = value
                Font = MetroFonts.Create(_textSize, _textWeight)
            End Set
        End Property

        Public Property TileTextFontWeight As MetroTileTextWeight
            Get
                Return _textWeight
            End Get
            Set(value As MetroTileTextWeight)
                _textWeight = value
                Font = MetroFonts.Create(_textSize, _textWeight)
            End Set
        End Property

        Public Property ActiveControl As Control
        Public Property Style As MetroColorStyle
        Public Property UseCustomBackColor As Boolean
        Public Property UseCustomForeColor As Boolean
        Public Property UseSelectable As Boolean
        Public Property UseStyleColors As Boolean
    End Class

    Public Class MetroGrid
        Inherits DataGridView

        Public Property Style As MetroColorStyle
        Public Property Theme As MetroThemeStyle
    End Class

    ' A text box with a (hidden by default) button inside it and a prompt shown while it is empty.
    Public Class MetroTextBox
        Inherits TextBox

        Private Const EM_SETCUEBANNER As Integer = &H1501
        Private _fontSize As MetroTextBoxSize = MetroTextBoxSize.Small
        Private _promptText As String = ""
        Private _waterMark As String = ""

        <System.Runtime.InteropServices.DllImport("user32.dll", CharSet:=System.Runtime.InteropServices.CharSet.Unicode)>
        Private Shared Function SendMessage(hWnd As IntPtr, msg As Integer, wParam As IntPtr, lParam As String) As IntPtr
        End Function

        Public Sub New()
            Font = MetroFonts.Create(_fontSize, 1)
            CustomButton = New MetroButton() With {.Visible = False}
            Controls.Add(CustomButton)
        End Sub

        Public ReadOnly Property CustomButton As MetroButton

        Public Property FontSize As MetroTextBoxSize
            Get
                Return _fontSize
            End Get
            Set(value As MetroTextBoxSize)
                _fontSize = value
                Font = MetroFonts.Create(_fontSize, 1)
            End Set
        End Property

        Public Property PromptText As String
            Get
                Return _promptText
            End Get
            Set(value As String)
                _promptText = If(value, "")
                UpdateCueBanner()
            End Set
        End Property

        Public Property WaterMark As String
            Get
                Return _waterMark
            End Get
            Set(value As String)
                _waterMark = If(value, "")
                UpdateCueBanner()
            End Set
        End Property

        Public Property WaterMarkColor As Color
        Public Property WaterMarkFont As Font
        Public Property DisplayIcon As Boolean
        Public Property IconRight As Boolean
        Public Property Style As MetroColorStyle
        Public Property UseCustomBackColor As Boolean
        Public Property UseCustomForeColor As Boolean
        Public Property UseSelectable As Boolean

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            UpdateCueBanner()
        End Sub

        Private Sub UpdateCueBanner()
            If IsHandleCreated AndAlso Environment.OSVersion.Platform = PlatformID.Win32NT Then
                SendMessage(Handle, EM_SETCUEBANNER, IntPtr.Zero, If(_promptText <> "", _promptText, _waterMark))
            End If
        End Sub
    End Class

    Public Class MetroCheckBox
        Inherits CheckBox

        Private _fontSize As MetroCheckBoxSize = MetroCheckBoxSize.Small
        Private _fontWeight As MetroCheckBoxWeight = MetroCheckBoxWeight.Regular

        Public Sub New()
            Font = MetroFonts.Create(_fontSize, _fontWeight)
        End Sub

        Public Property FontSize As MetroCheckBoxSize
            Get
                Return _fontSize
            End Get
            Set(value As MetroCheckBoxSize)
                _fontSize = value
                Font = MetroFonts.Create(_fontSize, _fontWeight)
            End Set
        End Property

        Public Property FontWeight As MetroCheckBoxWeight
            Get
                Return _fontWeight
            End Get
            Set(value As MetroCheckBoxWeight)
                _fontWeight = value
                Font = MetroFonts.Create(_fontSize, _fontWeight)
            End Set
        End Property

        Public Property UseSelectable As Boolean
    End Class

    Public Class MetroRadioButton
        Inherits RadioButton

        Private _fontSize As MetroCheckBoxSize = MetroCheckBoxSize.Small

        Public Sub New()
            Font = MetroFonts.Create(_fontSize, 1)
        End Sub

        Public Property FontSize As MetroCheckBoxSize
            Get
                Return _fontSize
            End Get
            Set(value As MetroCheckBoxSize)
                _fontSize = value
                Font = MetroFonts.Create(_fontSize, 1)
            End Set
        End Property

        Public Property UseCustomForeColor As Boolean
        Public Property UseSelectable As Boolean
    End Class

    Public Class MetroProgressBar
        Inherits ProgressBar
    End Class

End Namespace
