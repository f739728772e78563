' Draws a CheckBox as a pill-shaped switch. OnPaint chooses the on or off colors from Checked and,
' when the control is disabled, swaps the knob and outline colors for DisabledColor. It then fills
' or outlines the pill from GetFigurePath, depending on SolidStyle, and draws a round knob at the
' right end when checked or at the left end otherwise. Every color setter and SolidStyle call
' Invalidate, so a change repaints at once.
Imports System.ComponentModel

Namespace CustControl
Public Class CustomToggleButton
    Inherits System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Background of the pill while Checked is True; it is used as the fill in solid style and as
    ''' the outline color otherwise.
    ''' </summary>
    <Category("Toggle Style")>
    Public Property OnBackColor As Color
        Get
            Return on_BackColorField
        End Get
        Set
            On_BackColorField = value
            Invalidate()
        End Set
    End Property
    Private on_BackColorField As Color = Color.FromArgb(0, 151, 186)

    Public Property OnToggleColor As Color
        Get
            Return on_ToggleColorField
        End Get
        Set
            on_ToggleColorField = value
            Invalidate()
        End Set
    End Property
    Private on_ToggleColorField As Color = Color.White

    Public Property OffBackColor As Color
        Get
            Return OffBackColorField
        End Get
        Set
            OffBackColorField = value
            Invalidate()
        End Set
    End Property
    Private OffBackColorField As Color = Color.FromArgb(44, 109, 124)

    Public Property OffToggleColor As Color
        Get
            Return OffToggleColorField
        End Get
        Set
            OffToggleColorField = value
            Invalidate()
        End Set
    End Property
    Private OffToggleColorField As Color = Color.White

    Public Property DisabledColor As Color
        Get
            Return togDisabledColor
        End Get
        Set
            togDisabledColor = value
            Invalidate()
        End Set
    End Property
    Private togDisabledColor As Color = Color.FromArgb(64, 64, 64)

    ''' <summary>
    ''' Shown in the property grid, but the setter discards the value, so reads always return
    ''' whatever the base CheckBox holds.
    ''' </summary>
    <Browsable(True)>
    Public Overrides Property Text() As String
        Get
            Return MyBase.Text
        End Get
        Set
        End Set
    End Property

    ''' <summary>
    ''' DefaultValue(True) matches the field initializer, so the designer does not serialize the
    ''' default.
    ''' </summary>
    <DefaultValue(True)>
    Public Property SolidStyle As Boolean
        Get
            Return solidStyleField
        End Get
        Set
            solidStyleField = value
            Invalidate()
        End Set
    End Property
    Private solidStyleField As Boolean = True

    Public Sub New()
        ' The smallest allowed size, 36x18, gives a pill arc of 17 pixels and a knob of 13 pixels.
        MinimumSize = New Size(36, 18)
    End Sub

    ''' <summary>
    ''' Builds the pill outline from two half circles of diameter Height - 1. The left arc starts at
    ''' 90 degrees and sweeps 180 degrees; the right arc starts at 270 degrees and sweeps 180
    ''' degrees. CloseFigure joins them, which forms the straight top and bottom edges. At 36x18 the
    ''' arcs sit in (0,0,17,17) and (17,0,17,17).
    ''' </summary>
    Private Function GetFigurePath() As System.Drawing.Drawing2D.GraphicsPath

        Dim arcSize As Integer = Height - 1
        Dim leftArc As Rectangle = New Rectangle(0, 0, arcSize, arcSize)
        Dim rightArc As Rectangle = New Rectangle(Width - arcSize - 2, 0, arcSize, arcSize)
        Dim path As System.Drawing.Drawing2D.GraphicsPath = New System.Drawing.Drawing2D.GraphicsPath()
        path.StartFigure()
        path.AddArc(leftArc, 90, 180)
        path.AddArc(rightArc, 270, 180)
        path.CloseFigure()

        Return path
    End Function

    Protected Overrides Sub OnPaint(ByVal pevent As PaintEventArgs)
        ' Serves as the Select Case value, so Case onState matches when Checked is True.
        Dim onState As Boolean = True
        ' The knob diameter leaves a 2-pixel inset at the top and room at the bottom, for example
        ' 13 at Height 18.
        Dim toggleSize As Integer = Height - 5

        pevent.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        ' Clearing first paints the corners that lie outside the pill path.
        pevent.Graphics.Clear(BackColor)

        Dim onBackcolor1 = OnBackColor
        ' The solid fills read the raw fields (onBackcolor2, offBackcolor2), which the disabled
        ' branch does not replace. In solid style the pill therefore keeps its on or off color
        ' when disabled, while the outline and knob turn DisabledColor.
        Dim onBackcolor2 = on_BackColorField
        Dim onToggleColor1 = on_ToggleColorField
        Dim offBackcolor1 = OffBackColor
        Dim offBackcolor2 = offBackColorField
        Dim offToggleColor1 = offToggleColorField

        If Not Enabled Then
            onBackcolor1 = togDisabledColor
            onToggleColor1 = togDisabledColor
            offBackcolor1 = togDisabledColor
            offToggleColor1 = togDisabledColor
        End If

        Select Case Checked
            Case onState
                If solidStyleField Then
                    pevent.Graphics.FillPath(New SolidBrush(onBackcolor2), GetFigurePath)
                Else
                    pevent.Graphics.DrawPath(New Pen(onBackcolor1, 2), GetFigurePath)
                End If

                pevent.Graphics.FillEllipse(New SolidBrush(onToggleColor1),
                                    New Rectangle(Width - Height + 1, 2, toggleSize, toggleSize))
            Case Else
                If solidStyleField Then
                    pevent.Graphics.FillPath(New SolidBrush(offBackcolor2), GetFigurePath)
                Else
                    pevent.Graphics.DrawPath(New Pen(offBackcolor1, 2), GetFigurePath)
                End If
                pevent.Graphics.FillEllipse(New SolidBrush(offToggleColor1),
                                New Rectangle(2, 2, toggleSize, toggleSize))
        End Select
    End Sub

End Class
End Namespace
