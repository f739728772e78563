' Replaces the date picker's native look with its own drawing. Turning on UserPaint lets OnPaint
' draw every part: it fills the client area with BackColor and writes the current Text in
' TextColor. If an Image is set, it draws the image beside the drop-down button, then adds a
' border and a combo-box style button at the right edge. Only the Image setter forces a repaint.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.ComponentModel

Namespace CustControl
Public Class CustomDateTimePicker
    Inherits DateTimePicker
    Public Sub New()
        ' UserPaint makes Windows Forms send painting to OnPaint below instead of the native
        ' control drawing.
        SetStyle(ControlStyles.UserPaint, True)
    End Sub
    <Browsable(true)>
    Public Overrides Property BackColor() As Color
        Get
            Return MyBase.BackColor
        End Get
        Set(ByVal value As Color)
            MyBase.BackColor = value
        End Set
    End Property

    Dim _image As Image

    <Category("Appearance"), Description("Get or Set the small Image next to the dropdownbutton")>
    Property Image As Image
        Get
            Return _image
        End Get
        Set(value As Image)
            _image = value
            Invalidate()
        End Set
    End Property

    Dim _text_color As Color = Color.Black
    <Category("Appearance")>
    Public Property TextColor As Color
        Get
            Return _text_color
        End Get
        Set(value As Color)
            _text_color = value
        End Set
    End Property


    Dim _border_color As Color = color.FromARGB(100,100,100)
    <Category("Appearance")>
    Property BorderColor As Color
        Get
            Return _border_color
        End Get
        Set(value As Color)
            _border_color = value
        End Set
    End Property

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        Dim g As Graphics = CreateGraphics()
        g.TextRenderingHint = TextRenderingHint.ClearTypeGridFit
        ' The drop-down button takes the rightmost 17 pixels at full height; a 120x24 control gets
        ' a button from x=103 to x=119.
        Dim rec As New Rectangle(ClientRectangle.Width - 17, 0, 17, ClientRectangle.Height)
        Dim br As Brush = New SolidBrush(BackColor)
        Dim comboState As VisualStyles.ComboBoxState = VisualStyles.ComboBoxState.Normal
        g.FillRectangle(br, 0, 0, ClientRectangle.Width, ClientRectangle.Height)
        g.DrawString(Text, Font, New SolidBrush(TextColor), 5, 2)

        If _image IsNot Nothing Then
            ' A square inset 3 pixels top and bottom, starting 40 pixels from the right edge so it
            ' sits left of the 17-pixel button; at height 24 it is 18x18 at x=Width-40.
            Dim rec1 As New Rectangle(ClientRectangle.Width - 40, 3, ClientRectangle.Height - 6, ClientRectangle.Height - 6)
            g.DrawImage(_image, rec1)
        End If

        ' Width-1 and Height-1 keep the one-pixel outline inside the client area; this outline
        ' goes to the paint event's surface, while the rest goes to the surface from
        ' CreateGraphics.
        e.Graphics.DrawRectangle(New Pen(BorderColor), New Rectangle(0, 0, ClientRectangle.Width - 1, ClientRectangle.Height - 1))
        ComboBoxRenderer.DrawDropDownButton(g, rec, comboState)

        ' Both the created Graphics and the background brush are released here once drawing is
        ' done.
        g.Dispose()
        br.Dispose()
    End Sub
End Class
End Namespace
