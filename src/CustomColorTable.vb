''' <summary>
''' Supplies fixed colors to the ToolStrip professional renderer by overriding selected
''' ProfessionalColorTable properties for drop-down backgrounds, image margins, menu borders and
''' button states; any property not overridden keeps the base table's value.
''' </summary>
Public Class CustomColorTable
    Inherits ProfessionalColorTable

    Public Overrides ReadOnly Property ToolStripDropDownBackground() As Color
        Get
            Return Color.White
        End Get
    End Property

    ''' <summary>
    ''' The begin, middle and end values all return White, so the image-margin gradient draws as one
    ''' flat color that matches the drop-down background.
    ''' </summary>
    Public Overrides ReadOnly Property ImageMarginGradientBegin() As Color
        Get
            Return Color.White
        End Get
    End Property

    Public Overrides ReadOnly Property ImageMarginGradientMiddle() As Color
        Get
            Return Color.White
        End Get
    End Property

    Public Overrides ReadOnly Property ImageMarginGradientEnd() As Color
        Get
            Return Color.White
        End Get
    End Property

    ''' <summary>
    ''' MenuBorder and MenuItemBorder parse the same hex string, so the menu frame and the
    ''' highlighted item's outline share one color; FromHtml parses it again on every read.
    ''' </summary>
    Public Overrides ReadOnly Property MenuBorder() As Color
        Get
            Return ColorTranslator.FromHtml("#083551")
        End Get
    End Property

    Public Overrides ReadOnly Property MenuItemBorder() As Color
        Get
            Return ColorTranslator.FromHtml("#083551")
        End Get
    End Property

    ''' <summary>
    ''' Only the start of the selected-item gradient is overridden, so its middle and end still come
    ''' from the base table.
    ''' </summary>
    Public Overrides ReadOnly Property MenuItemSelectedGradientBegin() As Color
        Get
            Return Color.WhiteSmoke
        End Get
    End Property

    Public Overrides ReadOnly Property ButtonSelectedBorder() As Color
        Get
            Return Color.Blue
        End Get
    End Property

    Public Overrides ReadOnly Property ButtonPressedBorder() As Color
        Get
            Return Color.Blue
        End Get
    End Property

    ''' <summary>
    ''' All three checked-button gradient stops and the highlight border return one value, so a
    ''' checked button shows no visible gradient.
    ''' </summary>
    Public Overrides ReadOnly Property ButtonCheckedGradientBegin() As Color
        Get
            Return ColorTranslator.FromHtml("#133B55")
        End Get
    End Property

    Public Overrides ReadOnly Property ButtonCheckedGradientMiddle() As Color
        Get
            Return ColorTranslator.FromHtml("#133B55")
        End Get
    End Property

    Public Overrides ReadOnly Property ButtonCheckedGradientEnd() As Color
        Get
            Return ColorTranslator.FromHtml("#133B55")
        End Get
    End Property

    Public Overrides ReadOnly Property ButtonCheckedHighlightBorder() As Color
        Get
            Return ColorTranslator.FromHtml("#133B55")
        End Get
    End Property
End Class
