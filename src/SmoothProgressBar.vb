Namespace PICProg4U
''' <summary>
''' Progress bar that paints Value within Minimum…Maximum in ProgressBarColor and shows its Text
''' over the bar. Out-of-range values and an empty range paint as far as they can.
''' </summary>
Public Class SmoothProgressBar
    Inherits Control

    Private _Minimum As Integer = 0
    Private _Maximum As Integer = 100
    Private _Value As Integer = 0
    Private _ProgressBarColor As Color = Color.Empty

    Public Sub New()
        ' Double-buffered owner painting avoids flicker. ResizeRedraw repaints on every resize so
        ' the bar width keeps up with ClientSize.
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
    End Sub

    ''' <summary>
    ''' None of the setters check their value; OnPaint clamps the result instead, so any Minimum,
    ''' Maximum or Value is accepted.
    ''' </summary>
    Public Property Minimum As Integer
        Get
            Return _Minimum
        End Get
        Set(ByVal value As Integer)
            _Minimum = value
            Invalidate()
        End Set
    End Property

    Public Property Maximum As Integer
        Get
            Return _Maximum
        End Get
        Set(ByVal value As Integer)
            _Maximum = value
            Invalidate()
        End Set
    End Property

    Public Property Value As Integer
        Get
            Return _Value
        End Get
        Set(ByVal value As Integer)
            _Value = value
            Invalidate()
        End Set
    End Property

    Public Property ProgressBarColor As Color
        Get
            Return _ProgressBarColor
        End Get
        Set(ByVal value As Color)
            _ProgressBarColor = value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' The text is painted over the bar, so a text change must repaint the control.
    ''' </summary>
    Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
        MyBase.OnTextChanged(e)
        Invalidate()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Dim Range As Integer = _Maximum - _Minimum
        Dim Share As Double = 0
        ' Share is the filled fraction, clamped to 0…1, and a Range of 0 or less leaves the bar
        ' empty. For example, Minimum 0, Maximum 200 and Value 50 give 0.25, and a 120-pixel width
        ' fills 30 pixels.
        If Range > 0 Then Share = Math.Min(Math.Max((_Value - _Minimum) / Range, 0), 1)
        ' Color.Empty, the initial value, paints in the system highlight color.
        Dim BarColor As Color = If(_ProgressBarColor.IsEmpty, SystemColors.Highlight, _ProgressBarColor)
        Using Brush As New SolidBrush(BarColor)
            e.Graphics.FillRectangle(Brush, 0, 0, CInt(ClientSize.Width * Share), ClientSize.Height)
        End Using
        ' Text goes after the fill so it stays readable over the bar, and the border is drawn last
        ' so nothing covers it.
        TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left Or TextFormatFlags.EndEllipsis)
        ControlPaint.DrawBorder(e.Graphics, ClientRectangle, SystemColors.ControlDark, ButtonBorderStyle.Solid)
    End Sub

End Class
End Namespace
