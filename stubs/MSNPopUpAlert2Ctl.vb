' Stand-in for the third-party popup control iComponentSuite.MSNPopUpAlert2Ctl, which no registry serves:
' a title bar (TitleImage, TitleText), a close box and the Text, shown as a hyperlink when TextAsHyperlink.
Namespace iComponentSuite
    Public Class MSNPopUpAlert2Ctl
        Inherits Control

        Public Enum TextAlignments
            MiddleLeft
        End Enum

        Private Const TitleHeight As Integer = 20
        Public Property ShowCloseButton As Boolean
        Public Property TextAlignment As TextAlignments
        Public Property TextAsHyperlink As Boolean
        Public Property TextCursorIcon As Cursor = Cursors.Hand
        Public Property TextForceAntiAlias As Boolean
        Public Property TitleAlignment As StringAlignment
        Public Property TitleFont As Font = Control.DefaultFont
        Public Property TitleForceAntiAlias As Boolean
        Public Property TitleForeColor As Color = Color.Black
        Public Property TitleImage As Image
        Public Property TitleShadow As Boolean
        Public Property TitleShadowColor As Color = Color.Black
        Public Property TitleShadowOpacity As Integer
        Public Property TitleText As String = ""

        Public Event CloseButtonClick As EventHandler
        Public Event TextClicked As EventHandler

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer, True)
        End Sub

        Private ReadOnly Property CloseBox As Rectangle
            Get
                Return New Rectangle(Width - TitleHeight, 2, TitleHeight - 4, TitleHeight - 4)
            End Get
        End Property

        Private ReadOnly Property TextBounds As Rectangle
            Get
                Return New Rectangle(4, TitleHeight, Width - 8, Height - TitleHeight)
            End Get
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            Dim titleLeft As Integer = 4
            g.FillRectangle(Brushes.White, TextBounds)
            If TitleImage IsNot Nothing Then
                g.DrawImage(TitleImage, 2, 2, TitleHeight - 4, TitleHeight - 4)
                titleLeft = TitleHeight
            End If
            Dim titleRect As New Rectangle(titleLeft, 0, Width - titleLeft - TitleHeight, TitleHeight)
            Dim titleFormat As New StringFormat With {.Alignment = TitleAlignment, .LineAlignment = StringAlignment.Center}
            g.TextRenderingHint = If(TitleForceAntiAlias, Drawing.Text.TextRenderingHint.AntiAlias, Drawing.Text.TextRenderingHint.SystemDefault)
            If TitleShadow Then
                Using shadow As New SolidBrush(Color.FromArgb(TitleShadowOpacity * 255 \ 100, TitleShadowColor))
                    g.DrawString(TitleText, TitleFont, shadow, New Rectangle(titleRect.X + 1, titleRect.Y + 1, titleRect.Width, titleRect.Height), titleFormat)
                End Using
            End If
            Using titleBrush As New SolidBrush(TitleForeColor)
                g.DrawString(TitleText, TitleFont, titleBrush, titleRect, titleFormat)
            End Using
            If ShowCloseButton Then
                g.DrawRectangle(Pens.White, CloseBox)
                g.DrawLine(Pens.White, CloseBox.Left + 4, CloseBox.Top + 4, CloseBox.Right - 4, CloseBox.Bottom - 4)
                g.DrawLine(Pens.White, CloseBox.Left + 4, CloseBox.Bottom - 4, CloseBox.Right - 4, CloseBox.Top + 4)
            End If
            g.TextRenderingHint = If(TextForceAntiAlias, Drawing.Text.TextRenderingHint.AntiAlias, Drawing.Text.TextRenderingHint.SystemDefault)
            Using textBrush As New SolidBrush(ForeColor), textPen As New Pen(ForeColor)
                Dim textSize As SizeF = g.MeasureString(Text, Font, TextBounds.Width)
                Dim textTop As Single = TextBounds.Top + (TextBounds.Height - textSize.Height) / 2
                g.DrawString(Text, Font, textBrush, New RectangleF(TextBounds.Left, textTop, TextBounds.Width, textSize.Height))
                If TextAsHyperlink Then g.DrawLine(textPen, TextBounds.Left, textTop + textSize.Height - 1, TextBounds.Left + textSize.Width, textTop + textSize.Height - 1)
            End Using
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Cursor = If(TextAsHyperlink AndAlso TextBounds.Contains(e.Location), TextCursorIcon, Cursors.Default)
        End Sub

        Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            If ShowCloseButton AndAlso CloseBox.Contains(e.Location) Then
                RaiseEvent CloseButtonClick(Me, EventArgs.Empty)
            ElseIf TextAsHyperlink AndAlso TextBounds.Contains(e.Location) Then
                RaiseEvent TextClicked(Me, EventArgs.Empty)
            End If
        End Sub

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            Invalidate()
        End Sub
    End Class
End Namespace
