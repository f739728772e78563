' Turns a check box into a pill-shaped toggle switch. Checked chooses between an on and an off
' color pair, each a track color and a knob color. GetFigurePath builds the rounded track, and
' OnPaint either fills it or outlines it depending on SolidStyle. It then places the round knob at
' the right end when checked or the left end when not. Each color and style setter calls
' Invalidate so the change shows at once.
Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Namespace CustControl
Public Class CustomToggleButton
    Inherits CheckBox

    Private offBackColorField As Color = Color.FromArgb(44, 109, 124)
    Private offToggleColorField As Color = Color.White
    Private on_BackColorField As Color = Color.FromArgb(0, 151, 186)
    Private on_ToggleColorField As Color = Color.White
    Private togDisabledColor As Color = Color.FromArgb(64, 64, 64)
    Private solidStyleField As Boolean = True


    <Category("Code Advance")>
    Public Property OnBackColor As Color
        Get
            Return on_BackColorField
        End Get
        Set(value As Color)
            on_BackColorField = value
            Invalidate()
        End Set
    End Property

    Public Property OnToggleColor As Color
        Get
            Return on_ToggleColorField
        End Get
        Set(value As Color)
            on_ToggleColorField = value
            Invalidate()
        End Set
    End Property

    Public Property OffBackColor As Color
        Get
            Return offBackColorField
        End Get
        Set(value As Color)
            offBackColorField = value
            Invalidate()
        End Set
    End Property

    Public Property OffToggleColor As Color
        Get
            Return offToggleColorField
        End Get
        Set(value As Color)
            offToggleColorField = value
            Invalidate()
        End Set
    End Property

    Public Property DisabledColor As Color
        Get
            Return togDisabledColor
        End Get
        Set(value As Color)
            togDisabledColor = value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' The getter returns the base text, but the setter stores nothing, so assigning Text leaves
    ''' the value unchanged.
    ''' </summary>
    <Browsable(True)>
    Public Overrides Property Text As String
        Get
            Return MyBase.Text
        End Get
        Set(value As String)

        End Set
    End Property

    <DefaultValue(True)>
    Public Property SolidStyle As Boolean
        Get
            Return solidStyleField
        End Get
        Set(value As Boolean)
            solidStyleField = value
            Invalidate()
        End Set
    End Property

    Sub New()
        ' An 18-pixel minimum height keeps the knob size (Height-5) positive, at 13 pixels.
        MinimumSize = New Size(36, 18)
    End Sub

    Private Function GetFigurePath() As GraphicsPath
        ' With a 36x18 control, arcSize is 17; the left half-circle sits in x=0..17 and the right
        ' one starts at x=36-17-2=17, so the path spans x=0..34.
        Dim arcSize As Integer = Height - 1
        Dim leftArcRect As New Rectangle(0, 0, arcSize, arcSize)
        Dim rightArcRect As New Rectangle(Width - arcSize - 2, 0, arcSize, arcSize)
        Dim path As New GraphicsPath()

        path.StartFigure()
        ' Sweeping 180 degrees from 90 draws the left half from bottom to top, and the right arc
        ' from 270 goes top to bottom; CloseFigure then joins the ends into one pill shape.
        path.AddArc(leftArcRect, 90, 180)
        path.AddArc(rightArcRect, 270, 180)
        path.CloseFigure()

        Return path
    End Function

    Protected Overrides Sub OnPaint(pevent As PaintEventArgs)
        ' Used only as the Case value, so the first branch matches Checked = True.
        Dim bounds As Boolean = True
        Dim toggleSize As Integer = Height - 5

        pevent.Graphics.SmoothingMode = SmoothingMode.AntiAlias
        pevent.Graphics.Clear(BackColor)

        Dim _OnBackColor As Color = OnBackColor
        Dim _on_BackColorField As Color = on_BackColorField
        Dim _on_ToggleColorField As Color = on_ToggleColorField
        Dim _OffBackColor As Color = OffBackColor
        Dim _offBackColorField As Color = offBackColorField
        Dim _offToggleColorField As Color = offToggleColorField

        ' Disabled replaces the outline and knob colors only; the solid fills read the untouched
        ' _on_BackColorField and _offBackColorField copies, so a filled track keeps its on or off
        ' color.
        If (Not Enabled) Then
            _OnBackColor = togDisabledColor
            _on_ToggleColorField = togDisabledColor
            _OffBackColor = togDisabledColor
            _offToggleColorField = togDisabledColor
        End If

        Select Case Checked
            Case bounds
                If solidStyleField Then
                    ' GetFigurePath builds a new path on each call.
                    pevent.Graphics.FillPath(New SolidBrush(_on_BackColorField), GetFigurePath)
                Else
                    pevent.Graphics.DrawPath(New Pen(_OnBackColor, 2), GetFigurePath)
                End If
                ' The checked knob starts at x=Width-Height+1; at 36x18 that is x=19, spanning
                ' 19..32 at y=2, mirroring the unchecked knob at x=2..15.
                pevent.Graphics.FillEllipse(New SolidBrush(_on_ToggleColorField), New Rectangle(Width - Height + 1, 2, toggleSize, toggleSize))

            Case Else
                If solidStyleField Then
                    pevent.Graphics.FillPath(New SolidBrush(_offBackColorField), GetFigurePath)
                Else
                    pevent.Graphics.DrawPath(New Pen(_OffBackColor, 2), GetFigurePath)
                End If
                pevent.Graphics.FillEllipse(New SolidBrush(_offToggleColorField), New Rectangle(2, 2, toggleSize, toggleSize))
        End Select

    End Sub


End Class
End Namespace
