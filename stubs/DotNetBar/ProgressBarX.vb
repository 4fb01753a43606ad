' Stand-in for DevComponents.DotNetBar's ProgressBarX (a commercial control library that can't be had here):
' a plain control with only the members Telão calls. It draws its share of Value / Maximum as a bar.
Namespace DevComponents.DotNetBar
    Public Enum eProgressBarItemColor
        Normal
        Paused
        [Error]
    End Enum
    Public Enum eGradientType
        Linear
        Radial
    End Enum
    Public Enum eCornerType
        Square
        Rounded
    End Enum
    Public Enum eDotNetBarStyle
        OfficeMobile2014
    End Enum
    Public Class ElementStyle
        Public Property BackColorGradientType As eGradientType
        Public Property CornerType As eCornerType
    End Class
    Public Module BarFunctions
    End Module
End Namespace

Namespace DevComponents.DotNetBar.Rendering
    Friend Module RenderingNamespace
    End Module
End Namespace

Namespace DevComponents.DotNetBar.Controls
    Public Class ProgressBarX
        Inherits System.Windows.Forms.Control

        Private _maximum As Integer = 100
        Private _value As Integer
        Private _colorTable As eProgressBarItemColor

        ''' <summary>
        ''' BackgroundStyle and Style are stored but never read when drawing here, unlike DotNetBar,
        ''' where they set the control's look.
        ''' </summary>
        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public Property Style As eDotNetBarStyle

        Public Property ColorTable As eProgressBarItemColor
            Get
                Return _colorTable
            End Get
            Set(value As eProgressBarItemColor)
                _colorTable = value
                Invalidate()
            End Set
        End Property

        Public Property Maximum As Integer
            Get
                Return _maximum
            End Get
            Set(value As Integer)
                _maximum = value
                Invalidate()
            End Set
        End Property

        ' Callers set Value before Maximum, so Value is kept as given and only clamped when drawn.
        Public Property Value As Integer
            Get
                Return _value
            End Get
            Set(value As Integer)
                _value = value
                Invalidate()
            End Set
        End Property

        Public Sub Increment(amount As Integer)
            Value = _value + amount
        End Sub

        Protected Overrides Sub OnPaint(e As System.Windows.Forms.PaintEventArgs)
            MyBase.OnPaint(e)
            Dim share As Double = If(_maximum > 0, Math.Max(0, Math.Min(_value, _maximum)) / _maximum, 0)
            Dim cor As System.Drawing.Color = System.Drawing.Color.LimeGreen
            If _colorTable = eProgressBarItemColor.Paused Then cor = System.Drawing.Color.Gold
            If _colorTable = eProgressBarItemColor.Error Then cor = System.Drawing.Color.Red
            Using pincel As New System.Drawing.SolidBrush(cor)
                e.Graphics.FillRectangle(pincel, 0, 0, CInt(Width * share), Height)
            End Using
        End Sub
    End Class
End Namespace
