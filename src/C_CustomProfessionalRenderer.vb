' Supplies a color table whose checked-button gradient runs from ivory through cornsilk to
' moccasin; every other color keeps the ProfessionalColorTable default.
Imports System.Drawing
Imports System.Windows.Forms

''' <summary>
''' 矩形選択範囲を描画した後のマウスボタンを離した後の色
''' </summary>
Public Class C_CustomProfessionalRenderer
    Inherits ProfessionalColorTable
    ' マウスボタンを離した後の色
    Public Overrides ReadOnly Property ButtonCheckedGradientBegin() As Color
        Get
            Return Color.Ivory
        End Get
    End Property
    ''' <summary>
    ''' The three properties form the begin, middle and end stops of one gradient.
    ''' </summary>
    Public Overrides ReadOnly Property ButtonCheckedGradientMiddle() As Color
        Get
            Return Color.Cornsilk
        End Get
    End Property
    Public Overrides ReadOnly Property ButtonCheckedGradientEnd() As Color
        Get
            Return Color.Moccasin
        End Get
    End Property

End Class
