' A user control that overlays progress as either a horizontal bar or a spinning dial, with an
' optional cancel panel below, all centered on an owner form. Callers set Maximum, call Start to
' reset and show it, update it through Value or Advance, and call Dismiss to stop the dial and
' hide it. The OwnerForm, UseCircleLayout and CancelPanelVisible setters each rerun UpdateLayout,
' which picks the visible panel, sizes the control and recenters it. The cancel button raises
' CancelRequested, and handlers can refuse the cancel through its ByRef flag.
Imports DevComponents.DotNetBar.Controls

Public Class ProgressDialog

#Region " Constructor "
    Public Sub New()
        MyBase.New()
        InitializeComponent()

    End Sub

#End Region

#Region " enum "
    ''' <summary>
    ''' 显示布局方式
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum LayoutStyle
        Bar ' 横幅
        Circle ' 表盘
    End Enum
#End Region

#Region " Event "
    ''' <summary>
    ''' Cancel is ByRef, so a value a handler writes flows back to the raiser; with several
    ''' handlers, the value left by the last one decides.
    ''' </summary>
    Public Delegate Sub CancelRequestedHandler(ByRef Cancel As Boolean)

    Public Event CancelRequested As CancelRequestedHandler
#End Region

#Region " property "
    Public Property OwnerForm() As Form
        Get
            Return mForm
        End Get
        Set(ByVal value As Form)
            mForm = value
            UpdateLayout()
        End Set
    End Property
    ''' <summary>
    ''' 控件是否使用表盘布局方式
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property UseCircleLayout() As Boolean
        Get
            Return CBool(mLayoutMode)
        End Get
        Set(ByVal value As Boolean)
            ' CInt(True) is -1 in VB, so setting True stores -1 rather than Circle. The getter and
            ' every layout test only check zero against nonzero, so -1 still reads as the dial.
            mLayoutMode = CType(CInt(value), LayoutStyle)
            UpdateLayout()
        End Set
    End Property
    ''' <summary>
    ''' 是否显示取消按钮
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property CancelPanelVisible() As Boolean
        Get
            Return mCancelPanelVisible
        End Get
        Set(ByVal value As Boolean)
            mCancelPanelVisible = value
            UpdateLayout()
        End Set
    End Property
    ''' <summary>
    ''' 表盘进度控件是否处于运行状态
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property IsRunning() As Boolean
        Get
            Return mIsRunning
        End Get
        Set(ByVal value As Boolean)
            mIsRunning = value
            ' Mirrored into the dial control, so it animates while this is True; Advance does
            ' nothing during that time.
            CircularProgress.IsRunning = value
        End Set
    End Property
    ''' <summary>
    ''' 读写中央进度条中显示的文本
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property CircleText() As String
        Get
            Return Me.CircleTextLabel.Text
        End Get
        Set(ByVal value As String)
            Me.CircleTextLabel.Text = value
        End Set
    End Property
    ''' <summary>
    ''' 读写横幅进度条上显示的文本
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property BarText() As String
        Get
            Return BarTextLabel.Text
        End Get
        Set(ByVal value As String)
            BarTextLabel.Text = value
        End Set
    End Property
    ''' <summary>
    ''' 读写进度控件中指示进度的最大值
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Maximum() As Integer
        Get
            Return mMaximum

        End Get
        Set(ByVal value As Integer)

            mMaximum = value
            Me.CircularProgress.Maximum = value
            Me.BarProgress.Maximum = value
            ' Resets the position after the range changes. This goes through the Value setter, so
            ' the 0-to-Maximum range check applies.
            Me.Value = 0
        End Set
    End Property
    ''' <summary>
    ''' 读写进度条当前显示位置
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Value() As Integer
        Get
            Return mCurrentCount

        End Get
        Set(ByVal value As Integer)
            ' Out-of-range values are dropped silently and the previous position stays.
            If value >= 0 And value <= mMaximum Then
                mCurrentCount = value

                ''''' 显示新的Value
                If CInt(UseCircleLayout) = LayoutStyle.Bar Then

                    BarProgress.Value = value
                    Try
                        If mMaximum > 0 Then
                            ' CLng keeps value*100 from overflowing Integer, and Int truncates;
                            ' for example, value 3 with Maximum 12 gives 300/12 = 25, shown as
                            ' "25%". The zero-Maximum branch avoids dividing by zero.
                            ShowBarPercentage(CInt(Int(CLng(value) * 100 / mMaximum)))
                        Else
                            ShowBarPercentage(0)
                        End If
                    Catch ex As Exception
                    End Try
                Else
                    ' Only the control of the current layout is updated, so after a layout switch
                    ' the other control shows whatever value it last received.
                    CircularProgress.Value = value
                End If
            End If
        End Set
    End Property
    ''' <summary>
    ''' 读写表盘控件中是否显示中间的文本显示
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ProgressTextShown() As Integer
        Get
            ' True converts to -1, so the getter returns -1 or 0; the setter treats any nonzero
            ' value as shown.
            Return CInt(mShowCircularPercentage)
        End Get
        Set(ByVal value As Integer)
            mShowCircularPercentage = CBool(value)
            CircularProgress.ProgressTextVisible = CBool(value)
        End Set
    End Property


#End Region

#Region " member variable "

    Private mForm As Form
    ''' <summary>
    ''' Starts in dial layout with a range of 0 to 12 until the caller changes them.
    ''' </summary>
    Private mLayoutMode As LayoutStyle = LayoutStyle.Circle
    Private mCancelPanelVisible As Boolean = False
    Private mIsRunning As Boolean = False

    Private mMaximum As Integer = 12
    Private mCurrentCount As Integer = 0

    Private mShowCircularPercentage As Boolean

#End Region

#Region " private function "
    ''' <summary>
    ''' 初始化添加后，设置显示模式,并显示控件
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ProgressDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The designer places the bar panel beside the dial and shows both; UpdateLayout stacks
        ' them so either shows in the same place, and shows only the one that the layout picks.
        UpdateLayout()

        Me.BringToFront()

    End Sub
    ''' <summary>
    ''' 按下取消按钮后，禁用该按钮，并引发一个事件
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        ' Stays disabled until Start, so each run raises the event at most once, unless a handler
        ' refuses the cancel by setting Cancel to False.
        Me.CancelButton.Enabled = False
        Dim Cancel As Boolean = True
        RaiseEvent CancelRequested(Cancel)
        If Not Cancel Then Me.CancelButton.Enabled = True
    End Sub
    ''' <summary>
    ''' 初始化控件显示位置
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub UpdateLayout()
        CirclePanel.Location = New Point(0, 0)
        BarPanel.Location = CirclePanel.Location
        ' The cancel panel sits directly under the dial panel; the bar panel shares the dial
        ' panel's origin.
        CancelPanel.Location = New Point(0, CirclePanel.Height)

        If CInt(UseCircleLayout) = LayoutStyle.Bar Then
            BarPanel.Visible = True
            CirclePanel.Visible = False
        Else
            BarPanel.Visible = False
            CirclePanel.Visible = True
        End If


        ' Width and height come from the dial panel alone, so the bar panel is assumed to fit in
        ' the same area.
        Me.Width = CirclePanel.Width

        If Me.CancelPanelVisible = True Then
            Me.Height = CirclePanel.Height + CancelPanel.Height
            CancelPanel.Top = CirclePanel.Height
        Else
            ' The cancel panel is not hidden here; it falls outside the shortened control and is
            ' clipped.
            Me.Height = CirclePanel.Height
        End If


        If mForm IsNot Nothing Then
            ' Centers using the owner's outer size. For example, a form 801 wide with a control
            ' 200 wide gives 300.5, which CInt rounds to 300.
            Me.Left = CInt((mForm.Width - Width) / 2)
            Me.Top = CInt((mForm.Height - Height) / 2)
        End If
    End Sub
    ''' <summary>
    ''' 设置线性进度条上显示的百分比数值
    ''' </summary>
    ''' <param name="percent"></param>
    ''' <remarks></remarks>
    Private Sub ShowBarPercentage(ByVal percent As Integer)
        BarProgress.Text = percent.ToString & "%"
    End Sub
#End Region

#Region " public function "
    ''' <summary>
    ''' 每调用一次，进度条加1，到达最大值后回到0
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Advance()

        ' Manual stepping only works while the dial is not spinning on its own.
        If Me.IsRunning = True Then Exit Sub
        If mCurrentCount < mMaximum Then
            ' Wraps around at the end; with Maximum 12, a position of 12 goes to 0 on the next
            ' call.
            Value = mCurrentCount + 1
        Else
            Value = 0
        End If


    End Sub
    ''' <summary>
    ''' 初始化该进度条,再次使用该控件时需要执行
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Start()
        ' Start does not set IsRunning; the caller sets it separately if the dial should spin.
        Me.Value = 0
        CancelButton.Enabled = True
        Me.Visible = True
    End Sub
    ''' <summary>
    ''' 执行完毕该控件，需要隐藏使用。
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Dismiss()
        ' Stops the dial animation before hiding, so the next Start begins in the stopped state.
        Me.IsRunning = False
        Me.Visible = False
    End Sub


#End Region


End Class
