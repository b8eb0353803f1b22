' Draws a circular progress indicator: a full ring in the background color, then a rounded arc in
' the progress color whose sweep is proportional to where Value sits between Minimum and Maximum,
' and finally the matching whole percentage, centered in black. Every property setter stores its
' field and calls Invalidate, so any change triggers a fresh OnPaint that recomputes the whole
' drawing from the current fields.
Imports System.Drawing.Drawing2D

''' <summary>
''' Control que implementará una barra de progreso circular con porcentajes
''' </summary>
Public Class CircularProgressBar : Inherits Control
    ''' <summary>
    ''' The setters keep this within Minimum..Maximum. The defaults give a 0–100 range with a
    ''' 15-pixel stroke.
    ''' </summary>
    Private _value As Integer = 0
    Private _minimum As Integer = 0
    Private _maximum As Integer = 100
    Private _lineWidth As Integer = 15

    Private _progressColor As Color = Color.DeepSkyBlue
    Private _backgroundColor As Color = Color.LightGray

#Region "Propiedades - Get/Sets"

    <System.ComponentModel.Category("Custom")>
    Public Property Minimum() As Integer
        Get
            Return _minimum
        End Get
        Set(value As Integer)
            _minimum = value
            ' Raising the minimum pulls a lower current value up with it. The maximum is not
            ' checked here.
            If (_value < _minimum) Then
                _value = _minimum
            End If
            Invalidate()
        End Set
    End Property

    <System.ComponentModel.Category("Custom")>
    Public Property Maximum() As Integer
        Get
            Return _maximum
        End Get
        Set(value As Integer)
            _maximum = value
            If (_value > _maximum) Then
                _value = _maximum
            End If
            Invalidate()
        End Set
    End Property

    <System.ComponentModel.Category("Custom")>
    Public Property Value() As Integer
        Get
            Return _value
        End Get
        Set(value As Integer)
            ' Clamps by applying Min against the maximum first, then Max against the minimum. With
            ' 0..100, 150 becomes 100 and -5 becomes 0. If Minimum exceeds Maximum, Minimum wins.
            _value = Math.Max(_minimum, Math.Min(_maximum, value))
            Invalidate()
        End Set
    End Property

    <System.ComponentModel.Category("Custom")>
    Public Property LineWidth() As Integer
        Get
            Return _lineWidth
        End Get
        Set(value As Integer)
            _lineWidth = value
            Invalidate()
        End Set
    End Property

    <System.ComponentModel.Category("Custom")>
    Public Property ProgressColor() As Color
        Get
            Return _progressColor
        End Get
        Set(value As Color)
            _progressColor = value
            Invalidate()
        End Set
    End Property


    <System.ComponentModel.Category("Custom")>
    Public Property CircleBackColor() As Color
        Get
            Return _backgroundColor
        End Get
        Set(value As Color)
            _backgroundColor = value
            Invalidate()
        End Set
    End Property

    Public Sub New()
        MyBase.New()
        ' Double buffering paints off-screen, so the repaint after each Invalidate does not
        ' flicker.
        DoubleBuffered = True
        Size = New Size(130, 130)
    End Sub
#End Region

    ''' <summary>
    ''' Evento que crea el control circular de progreso
    ''' </summary>
    ''' <param name="e"></param>
    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)

        Dim g As Graphics = e.Graphics
        g.SmoothingMode = SmoothingMode.AntiAlias

        ' The bounds are inset by LineWidth on every side, and because the pen is centered on the
        ' path, half the stroke remains as margin. With the default 130x130 size and width 15, the
        ' rectangle is 15,15,100,100.
        Dim rectangle As New Rectangle(LineWidth, LineWidth, Width - (2 * LineWidth), Height - (2 * LineWidth))

        ' Crear el circulo hueco
        Using pen As New Pen(_backgroundColor, LineWidth)
            g.DrawArc(pen, rectangle, 0, 360)
        End Using

        ' VB's / operator divides as Double, so the integer fields give a fraction. An empty range
        ' yields 0 instead of dividing by zero. For example, Value 50 in 0..200 gives 0.25, which
        ' is a 90-degree sweep.
        Dim angle As Single = CSng(If(_maximum = _minimum, 0.0, 360 * ((_value - _minimum) / (_maximum - _minimum))))

        Using pen As New Pen(_progressColor, LineWidth)
            pen.StartCap = LineCap.Round 'Estilo radondeado
            pen.EndCap = LineCap.Round
            ' Starting at -90 puts the arc's origin at the top, and GDI+ sweeps positive angles
            ' clockwise.
            g.DrawArc(pen, rectangle, -90, angle)
        End Using

        ' Dibujar el porcentaje
        Dim fontSize As Integer = CInt(Width / 5)
        Dim font As New Font("Segoe UI", fontSize, FontStyle.Bold)

        ' CInt rounds to the nearest integer and sends halves to the even neighbour, so 12.5 shows
        ' as 12%.
        Dim percentage As Integer = CInt(If(_maximum = _minimum, 0.0, ((_value - _minimum) / (_maximum - _minimum)) * 100))
        Dim text As String = String.Format("{0}%", percentage)

        Dim textSize As SizeF = g.MeasureString(text, font)
        Dim location As New PointF((Me.Width - textSize.Width) / 2, (Me.Height - textSize.Height) / 2)
        g.DrawString(text, font, Brushes.Black, location)
        font.Dispose()
    End Sub
End Class
