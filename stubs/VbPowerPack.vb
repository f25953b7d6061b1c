' Stand-in for the VbPowerPack control library, which no package registry serves: a panel that
' paints its background as a two-colour gradient. Only the members the forms' designers use.
Imports System.Drawing.Drawing2D

Namespace VbPowerPack

    Public Enum BlendStyle
        FrontToBack
        RightToLeft
        Horizontal
        Vertical
    End Enum

    Public Class BlendFill
        Public ReadOnly Style As BlendStyle
        Public ReadOnly StartColor As Color
        Public ReadOnly EndColor As Color

        Public Sub New(ByVal style As BlendStyle, ByVal startColor As Color, ByVal endColor As Color)
            Me.Style = style
            Me.StartColor = startColor
            Me.EndColor = endColor
        End Sub
    End Class

    Public Class BlendPanel
        Inherits Panel

        Private m_Blend As BlendFill

        Public Property Blend() As BlendFill
            Get
                Return m_Blend
            End Get
            Set(ByVal value As BlendFill)
                m_Blend = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
            If m_Blend Is Nothing OrElse ClientRectangle.Width = 0 OrElse ClientRectangle.Height = 0 Then
                MyBase.OnPaintBackground(e)
                Return
            End If
            Dim mode As LinearGradientMode
            Select Case m_Blend.Style
                Case BlendStyle.FrontToBack
                    mode = LinearGradientMode.ForwardDiagonal
                Case BlendStyle.RightToLeft, BlendStyle.Horizontal
                    mode = LinearGradientMode.Horizontal
                Case Else
                    mode = LinearGradientMode.Vertical
            End Select
            Dim startColor As Color = m_Blend.StartColor
            Dim endColor As Color = m_Blend.EndColor
            If m_Blend.Style = BlendStyle.RightToLeft Then
                startColor = m_Blend.EndColor
                endColor = m_Blend.StartColor
            End If
            Using brush As New LinearGradientBrush(ClientRectangle, startColor, endColor, mode)
                e.Graphics.FillRectangle(brush, ClientRectangle)
            End Using
        End Sub
    End Class

End Namespace
