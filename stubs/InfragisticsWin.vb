' Stand-in for Infragistics.Win and Infragistics.Win.Misc (appearance objects and UltraLabel), which no
' package registry serves. Only the members the program calls; UltraLabel is a Windows Forms Label.

Namespace Infragistics.Win

    Public Enum DefaultableBoolean
        [Default]
        [True]
        [False]
    End Enum

    Public Enum UIElementBorderStyle
        [Default]
        None
    End Enum

    Public Enum GradientStyle
        [Default]
        Vertical
    End Enum

    Public Enum Alpha
        [Default]
        Opaque
    End Enum

    ''' <summary>Font settings of an Appearance; a change of size is reported to the control that shows it.</summary>
    Public Class FontData
        Private _sizeInPoints As Single
        Public Event Changed As EventHandler
        Public Property BoldAsString As String = ""
        Public Property Name As String = ""

        Public Property SizeInPoints As Single
            Get
                Return _sizeInPoints
            End Get
            Set(ByVal value As Single)
                _sizeInPoints = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property
    End Class

    Public Class Appearance
        Public Property BackColor As Color
        Public Property BackColor2 As Color
        Public Property BorderColor As Color
        Public Property ForeColor As Color
        Public Property BackGradientStyle As GradientStyle
        Public Property TextHAlignAsString As String = ""
        Public Property TextVAlignAsString As String = ""
        Public Property ThemedElementAlpha As Alpha
        Public ReadOnly Property FontData As New FontData
    End Class

End Namespace

Namespace Infragistics.Win.Misc

    ''' <summary>A Label whose font size follows Appearance.FontData.SizeInPoints.</summary>
    Public Class UltraLabel
        Inherits Label

        Private _appearance As Infragistics.Win.Appearance

        ''' <summary>
        ''' Stored only: the label never changes under the mouse, unlike Infragistics, where
        ''' UseHotTracking applies HotTrackAppearance.
        ''' </summary>
        Public Property HotTrackAppearance As Infragistics.Win.Appearance
        Public Property UseHotTracking As Infragistics.Win.DefaultableBoolean
        Public Property WrapText As Boolean

        Public Property Appearance As Infragistics.Win.Appearance
            Get
                If _appearance Is Nothing Then Me.Appearance = New Infragistics.Win.Appearance
                Return _appearance
            End Get
            Set(ByVal value As Infragistics.Win.Appearance)
                If _appearance IsNot Nothing Then RemoveHandler _appearance.FontData.Changed, AddressOf FontSizeChanged
                _appearance = value
                AddHandler _appearance.FontData.Changed, AddressOf FontSizeChanged
                ' Only the back and fore colours are copied and only the font size is followed;
                ' Infragistics' UltraLabel also draws its Appearance's gradient, border and text
                ' alignment.
                If Not value.BackColor.IsEmpty Then BackColor = value.BackColor
                If Not value.ForeColor.IsEmpty Then ForeColor = value.ForeColor
            End Set
        End Property

        Private Sub FontSizeChanged(ByVal sender As Object, ByVal e As EventArgs)
            If _appearance.FontData.SizeInPoints > 0 Then Font = New Font(Font.FontFamily, _appearance.FontData.SizeInPoints, Font.Style)
        End Sub
    End Class

End Namespace
