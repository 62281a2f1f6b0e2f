' Stand-in for TX Text Control's ButtonBar, RulerBar and StatusBar, joined to a TextControl through its properties.
Imports System.Drawing
Imports System.Windows.Forms

Namespace TXTextControl

    ''' <summary>Character and paragraph buttons acting on the joined TextControl's selection.</summary>
    Public Class ButtonBar
        Inherits ToolStrip
        Friend TextControl As TextControl

        Public Sub New()
            MyBase.New()
            GripStyle = ToolStripGripStyle.Hidden
            AddStyle("B", FontStyle.Bold)
            AddStyle("I", FontStyle.Italic)
            AddStyle("U", FontStyle.Underline)
            Items.Add(New ToolStripSeparator)
            AddAlign("Left", HorizontalAlignment.Left)
            AddAlign("Center", HorizontalAlignment.Center)
            AddAlign("Right", HorizontalAlignment.Right)
        End Sub

        Private Sub AddStyle(caption As String, style As FontStyle)
            Items.Add(caption, Nothing, Sub()
                                            If TextControl Is Nothing Then Return
                                            Dim f = If(TextControl.SelectionFont, TextControl.Font)
                                            TextControl.SelectionFont = New Font(f, f.Style Xor style)
                                        End Sub)
        End Sub

        Private Sub AddAlign(caption As String, align As HorizontalAlignment)
            Items.Add(caption, Nothing, Sub()
                                            If TextControl IsNot Nothing Then TextControl.SelectionAlignment = align
                                        End Sub)
        End Sub
    End Class

    ''' <summary>A ruler in inches matching the joined TextControl's left edge.</summary>
    Public Class RulerBar
        Inherits Control
        Friend TextControl As TextControl

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer, True)
            BackColor = SystemColors.Window
        End Sub

        ''' <summary>
        ''' Only inch tick marks are drawn, starting from the joined control's left edge; there are
        ''' no indent or tab markers to drag, which TX Text Control's RulerBar has.
        ''' </summary>
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim dpi = e.Graphics.DpiX, x0 = If(TextControl Is Nothing, 0, TextControl.Left - Left)
            Dim i = 0
            While x0 + i * dpi / 8 < Width
                Dim x = x0 + i * dpi / 8, h = If(i Mod 8 = 0, Height \ 2, If(i Mod 4 = 0, Height \ 3, Height \ 5))
                e.Graphics.DrawLine(SystemPens.ControlText, x, Height - h, x, Height - 1)
                If i Mod 8 = 0 AndAlso i > 0 Then e.Graphics.DrawString(CStr(i \ 8), Font, SystemBrushes.ControlText, x + 1, 0)
                i += 1
            End While
            e.Graphics.DrawLine(SystemPens.ControlDark, 0, Height - 1, Width, Height - 1)
        End Sub
    End Class

    ''' <summary>Shows the caret's line and column and the zoom of the joined TextControl.</summary>
    Public Class StatusBar
        Inherits Control
        Private tc As TextControl

        Friend Property TextControl As TextControl
            Get
                Return tc
            End Get
            Set(value As TextControl)
                If tc IsNot Nothing Then RemoveHandler tc.SelectionChanged, AddressOf Update2
                tc = value
                If tc Is Nothing Then Return
                AddHandler tc.SelectionChanged, AddressOf Update2
                Update2(Nothing, Nothing)
            End Set
        End Property

        Private Sub Update2(sender As Object, e As EventArgs)
            Dim line = tc.GetLineFromCharIndex(tc.SelectionStart)
            Text = "Line " & (line + 1) & "    Column " & (tc.SelectionStart - tc.GetFirstCharIndexFromLine(line) + 1) & "    Zoom " & tc.ZoomFactor & "%"
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            TextRenderer.DrawText(e.Graphics, Text, Font, New Rectangle(4, 0, Width - 4, Height), ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left)
        End Sub
    End Class

End Namespace
