' Stand-in for DevComponents DotNetBar (DevComponents.DotNetBar): a small working replacement written
' for UKFields from its callers. PanelEx is a Windows Forms Panel that paints itself from an
' ElementStyle (background, border, text); LabelX and Controls.TextBoxX are a Label and a TextBox
' carrying the style objects the designers set.
Imports System.ComponentModel

Namespace DevComponents.DotNetBar

    ''' <summary>A panel painted from Style: background, border on the chosen sides, and its Text.</summary>
    Public Class PanelEx
        Inherits Panel

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
        End Sub

        Public ReadOnly Property Style() As New ElementStyle

        ''' <summary>Only holds the value the designer sets.</summary>
        Public Property ColorSchemeStyle() As eDotNetBarStyle = eDotNetBarStyle.Office2007

        ''' <summary>Colour painted where Style gives no background.</summary>
        Public Property CanvasColor() As Color = Color.Empty

        ''' <summary>False for panels whose Text is a caption kept for others, not drawn.</summary>
        Protected Overridable ReadOnly Property PaintsText() As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
            Dim fallback As Color = If(CanvasColor.IsEmpty, BackColor, CanvasColor)
            If fallback.A < 255 AndAlso Parent IsNot Nothing Then MyBase.OnPaintBackground(e)
            Style.PaintBackground(e.Graphics, ClientRectangle, fallback)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            If PaintsText Then Style.PaintText(e.Graphics, ClientRectangle, Text, Font, ForeColor)
            Style.PaintBorder(e.Graphics, ClientRectangle)
            MyBase.OnPaint(e)
        End Sub

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            Invalidate()
        End Sub
    End Class

    ''' <summary>A Label whose TextAlignment sets the horizontal alignment of its text.</summary>
    Public Class LabelX
        Inherits Label

        Public ReadOnly Property BackgroundStyle() As New ElementStyle

        Public Property TextAlignment() As StringAlignment
            Get
                Select Case TextAlign
                    Case ContentAlignment.MiddleCenter : Return StringAlignment.Center
                    Case ContentAlignment.MiddleRight : Return StringAlignment.Far
                    Case Else : Return StringAlignment.Near
                End Select
            End Get
            Set(ByVal value As StringAlignment)
                Select Case value
                    Case StringAlignment.Center : TextAlign = ContentAlignment.MiddleCenter
                    Case StringAlignment.Far : TextAlign = ContentAlignment.MiddleRight
                    Case Else : TextAlign = ContentAlignment.MiddleLeft
                End Select
            End Set
        End Property
    End Class

End Namespace

Namespace DevComponents.DotNetBar.Controls

    ''' <summary>A TextBox; Border carries the style class the designer names.</summary>
    Public Class TextBoxX
        Inherits TextBox

        Public ReadOnly Property Border() As New ElementStyle
    End Class

End Namespace
