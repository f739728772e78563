' Replaces the native DateTimePicker drawing with custom painting. Turning on UserPaint in the
' constructor routes all drawing through OnPaint. OnPaint fills the client area with BackColor,
' writes the current Text in TextColor, optionally draws Image just left of the dropdown button,
' outlines the control in BorderColor and draws a combo-box style button in the rightmost 17
' pixels.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Windows.Forms.VisualStyles

Namespace CustControl
Public Class CustomDateTimePicker
    Inherits DateTimePicker

    Dim _image As Image
    Private _text_color As Color = Color.Black
    Private _border_color As Color = Color.FromArgb(100, 100, 100)

    Public Sub New()
        ' With UserPaint set, WinForms calls OnPaint below instead of letting the native control
        ' draw itself.
        SetStyle(ControlStyles.UserPaint, True)
    End Sub

    ''' <summary>
    ''' Re-exposes BackColor with Browsable(True) so it appears in the property grid; OnPaint uses
    ''' it as the background fill.
    ''' </summary>
    <BrowsableAttribute(True)> Public Overrides Property BackColor As Color
        Get
            Return MyBase.BackColor
        End Get
        Set(ByVal value As Color)
            MyBase.BackColor = value
        End Set
    End Property

    <Category("Appearance"),
     Description("Get or Set the small Image next to the dropdownbutton")>
    Public Property Image As Image
        Get
            Return _image
        End Get
        Set(value As Image)
            _image = value
            ' Invalidate forces a repaint so a new image shows at once.
            Invalidate()
        End Set
    End Property


    <Category("Appearance")>
    Public Property TextColor As Color
        Get
            Return _text_color
        End Get
        Set(value As Color)
            _text_color = value
        End Set
    End Property


    <Category("Appearance")>
    Public Property BorderColor As Color
        Get
            Return _border_color
        End Get
        Set(value As Color)
            _border_color = value
        End Set
    End Property

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        Dim _graphic As Graphics = Me.CreateGraphics

        _graphic.TextRenderingHint = TextRenderingHint.ClearTypeGridFit
        ' The dropdown button occupies the last 17 pixels at full height; for a 120-pixel-wide
        ' control it spans x = 103 to 119.
        Dim _rec As Rectangle = New Rectangle(Me.ClientRectangle.Width - 17, 0, 17, Me.ClientRectangle.Height)
        Dim _background As Brush = New SolidBrush(Me.BackColor)
        Dim _combo_state As VisualStyles.ComboBoxState = VisualStyles.ComboBoxState.Normal
        _graphic.FillRectangle(_background, 0, 0, Me.ClientRectangle.Width, Me.ClientRectangle.Height)
        _graphic.DrawString(Me.Text, Me.Font, New SolidBrush(Me.TextColor), 5, 2)

        If _image IsNot Nothing Then
            ' The image is a square with side Height - 6, starting 40 pixels from the right edge;
            ' at 120x22 it is 16x16 at (80,3), ending at x = 96, before the button.
            Dim _img_rec = New Rectangle(ClientRectangle.Width - 40, 3, ClientRectangle.Height - 6, ClientRectangle.Height - 6)
            _graphic.DrawImage(_image, _img_rec)
        End If

        ' Width - 1 and Height - 1 keep the right and bottom border lines inside the client area.
        e.Graphics.DrawRectangle(New Pen(BorderColor), New Rectangle(0, 0, ClientRectangle.Width - 1, ClientRectangle.Height - 1))

        ' The button is drawn after the background fill so the fill does not cover it.
        ComboBoxRenderer.DrawDropDownButton(_graphic, _rec, _combo_state)
        _graphic.Dispose()
        _background.Dispose()
    End Sub

End Class
End Namespace
