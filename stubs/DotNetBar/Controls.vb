' Stand-in for the DevComponents DotNetBar controls that ProgressDialog uses, which no registry here
' serves: only the members that ProgressDialog calls, written from those calls.

''' <summary>
''' Corner shape of a control's background.
''' </summary>
Public Enum eCornerType
    Square
End Enum

''' <summary>
''' Visual style of a control.
''' </summary>
Public Enum eDotNetBarStyle
    OfficeXP
End Enum

''' <summary>
''' The type behind each control's BackgroundStyle.
''' </summary>
Public Class ElementStyle
    Public Property CornerType As eCornerType
End Class

Namespace Controls

    Public Class ReflectionLabel
        Inherits Label

        Public ReadOnly Property BackgroundStyle As New ElementStyle
    End Class

    ''' <summary>
    ''' What the two progress controls share: a Value kept within 0 to Maximum, painted by the control.
    ''' </summary>
    Public MustInherit Class ProgressControl
        Inherits Control

        Private mMaximum As Integer = 100
        Private mValue As Integer

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
        End Sub

        Public ReadOnly Property BackgroundStyle As New ElementStyle

        Public Property Maximum() As Integer
            Get
                Return mMaximum
            End Get
            Set(ByVal value As Integer)
                mMaximum = value
                Me.Value = mValue
            End Set
        End Property

        Public Property Value() As Integer
            Get
                Return mValue
            End Get
            Set(ByVal value As Integer)
                mValue = Math.Max(0, Math.Min(value, mMaximum))
                Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' The share of Maximum that Value has reached, 0 to 1.
        ''' </summary>
        Protected ReadOnly Property Share() As Single
            Get
                If mMaximum <= 0 Then Return 0
                Return CSng(mValue / mMaximum)
            End Get
        End Property

        Protected Sub DrawCentredText(ByVal g As Graphics, ByVal text As String, ByVal color As Color, ByVal bounds As Rectangle)
            TextRenderer.DrawText(g, text, Font, bounds, color, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
        End Sub
    End Class

    ''' <summary>
    ''' A dial that fills the share of Maximum as a pie; while IsRunning a quarter of it turns on a timer.
    ''' </summary>
    Public Class CircularProgress
        Inherits ProgressControl

        Private WithEvents mTurnTimer As New Timer With {.Interval = 50}
        Private mTurnAngle As Integer
        Private mProgressTextVisible As Boolean

        Public Property ProgressColor As Color = Color.SteelBlue
        Public Property ProgressTextColor As Color = Color.Black
        Public Property Style As eDotNetBarStyle

        Public Property ProgressTextVisible() As Boolean
            Get
                Return mProgressTextVisible
            End Get
            Set(ByVal value As Boolean)
                mProgressTextVisible = value
                Invalidate()
            End Set
        End Property

        Public Property IsRunning() As Boolean
            Get
                Return mTurnTimer.Enabled
            End Get
            Set(ByVal value As Boolean)
                mTurnTimer.Enabled = value
                Invalidate()
            End Set
        End Property

        Private Sub mTurnTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles mTurnTimer.Tick
            mTurnAngle = (mTurnAngle + 30) Mod 360
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim side As Integer = Math.Min(Width, Height) - 5
            Dim bounds As New Rectangle(2, 2, side, side)
            e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            Using brush As New SolidBrush(ProgressColor)
                e.Graphics.DrawEllipse(Pens.LightGray, bounds)
                If IsRunning Then
                    e.Graphics.FillPie(brush, bounds, mTurnAngle - 90, 90)
                ElseIf Share > 0 Then
                    e.Graphics.FillPie(brush, bounds, -90, Share * 360)
                End If
            End Using
            If ProgressTextVisible Then
                DrawCentredText(e.Graphics, CInt(Int(Share * 100)) & "%", ProgressTextColor, bounds)
            End If
        End Sub
    End Class

    ''' <summary>
    ''' A bar that fills the share of Maximum from the left, with its Text on it when TextVisible is set.
    ''' </summary>
    Public Class ProgressBarX
        Inherits ProgressControl

        Private mTextVisible As Boolean

        Public Property TextVisible() As Boolean
            Get
                Return mTextVisible
            End Get
            Set(ByVal value As Boolean)
                mTextVisible = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim bounds As New Rectangle(0, 0, Width - 1, Height - 1)
            e.Graphics.FillRectangle(SystemBrushes.Highlight, 0, 0, CInt(Width * Share), Height)
            e.Graphics.DrawRectangle(SystemPens.ControlDark, bounds)
            If TextVisible Then DrawCentredText(e.Graphics, Text, ForeColor, bounds)
        End Sub
    End Class

End Namespace
