<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProgressDialog
    Inherits System.Windows.Forms.UserControl

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.CancelButton = New System.Windows.Forms.Button
        Me.CirclePanel = New System.Windows.Forms.Panel
        Me.CircleTextLabel = New DevComponents.DotNetBar.Controls.ReflectionLabel
        Me.CircularProgress = New DevComponents.DotNetBar.Controls.CircularProgress
        Me.BarPanel = New System.Windows.Forms.Panel
        Me.BarProgress = New DevComponents.DotNetBar.Controls.ProgressBarX
        Me.BarTextLabel = New System.Windows.Forms.Label
        Me.CancelPanel = New System.Windows.Forms.Panel
        Me.CancelSeparator = New System.Windows.Forms.Panel
        Me.CirclePanel.SuspendLayout()
        Me.BarPanel.SuspendLayout()
        Me.CancelPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'CancelButton
        '
        Me.CancelButton.Location = New System.Drawing.Point(148, 10)
        Me.CancelButton.Name = "uxCmdCancel"
        Me.CancelButton.Size = New System.Drawing.Size(87, 28)
        Me.CancelButton.TabIndex = 0
        Me.CancelButton.Text = "取消执行"
        Me.CancelButton.UseVisualStyleBackColor = True
        '
        'CirclePanel
        '
        Me.CirclePanel.Controls.Add(Me.CircleTextLabel)
        Me.CirclePanel.Controls.Add(Me.CircularProgress)
        Me.CirclePanel.Location = New System.Drawing.Point(3, 3)
        Me.CirclePanel.Name = "uxLayoutCirclePnl"
        Me.CirclePanel.Size = New System.Drawing.Size(380, 84)
        Me.CirclePanel.TabIndex = 13
        '
        'CircleTextLabel
        '
        Me.CircleTextLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CircleTextLabel.Font = New System.Drawing.Font("微软雅黑", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CircleTextLabel.Location = New System.Drawing.Point(79, 8)
        Me.CircleTextLabel.Name = "uxCircleTextShownLbl"
        Me.CircleTextLabel.Size = New System.Drawing.Size(296, 70)
        Me.CircleTextLabel.TabIndex = 8
        Me.CircleTextLabel.Text = "1"
        '
        'CircularProgress
        '
        Me.CircularProgress.BackColor = System.Drawing.Color.Transparent
        Me.CircularProgress.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CircularProgress.Location = New System.Drawing.Point(5, 6)
        Me.CircularProgress.Maximum = 12
        Me.CircularProgress.Name = "uxProgressIndicatorCircular"
        Me.CircularProgress.ProgressColor = System.Drawing.Color.CornflowerBlue
        Me.CircularProgress.ProgressTextColor = System.Drawing.Color.Red
        Me.CircularProgress.Size = New System.Drawing.Size(68, 72)
        Me.CircularProgress.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeXP
        Me.CircularProgress.TabIndex = 7
        Me.CircularProgress.TabStop = False
        '
        'BarPanel
        '
        Me.BarPanel.Controls.Add(Me.BarProgress)
        Me.BarPanel.Controls.Add(Me.BarTextLabel)
        Me.BarPanel.Location = New System.Drawing.Point(389, 3)
        Me.BarPanel.Name = "uxLayoutBarPnl"
        Me.BarPanel.Size = New System.Drawing.Size(380, 84)
        Me.BarPanel.TabIndex = 14
        '
        'BarProgress
        '
        Me.BarProgress.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.BarProgress.Location = New System.Drawing.Point(10, 30)
        Me.BarProgress.Maximum = 12
        Me.BarProgress.Name = "uxProgressIndicatorBarX"
        Me.BarProgress.Size = New System.Drawing.Size(363, 45)
        Me.BarProgress.TabIndex = 11
        Me.BarProgress.TextVisible = True
        '
        'BarTextLabel
        '
        Me.BarTextLabel.Location = New System.Drawing.Point(7, 9)
        Me.BarTextLabel.Name = "uxBarTextMain"
        Me.BarTextLabel.Size = New System.Drawing.Size(366, 18)
        Me.BarTextLabel.TabIndex = 7
        Me.BarTextLabel.Text = "百分比形式下文字描述"
        Me.BarTextLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CancelPanel
        '
        Me.CancelPanel.Controls.Add(Me.CancelButton)
        Me.CancelPanel.Controls.Add(Me.CancelSeparator)
        Me.CancelPanel.Location = New System.Drawing.Point(3, 93)
        Me.CancelPanel.Name = "uxLayoutCancelPnl"
        Me.CancelPanel.Size = New System.Drawing.Size(380, 45)
        Me.CancelPanel.TabIndex = 15
        '
        'CancelSeparator
        '
        Me.CancelSeparator.BackColor = System.Drawing.Color.Black
        Me.CancelSeparator.Location = New System.Drawing.Point(12, 3)
        Me.CancelSeparator.Name = "uxCancelSep"
        Me.CancelSeparator.Size = New System.Drawing.Size(350, 1)
        Me.CancelSeparator.TabIndex = 3
        '
        'ProgressDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.BarPanel)
        Me.Controls.Add(Me.CancelPanel)
        Me.Controls.Add(Me.CirclePanel)
        Me.Name = "ProgressDialog"
        Me.Size = New System.Drawing.Size(834, 218)
        Me.CirclePanel.ResumeLayout(False)
        Me.BarPanel.ResumeLayout(False)
        Me.CancelPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents CirclePanel As System.Windows.Forms.Panel
    Friend WithEvents BarPanel As System.Windows.Forms.Panel
    Friend WithEvents BarTextLabel As System.Windows.Forms.Label
    Friend WithEvents CancelPanel As System.Windows.Forms.Panel
    Friend WithEvents CancelSeparator As System.Windows.Forms.Panel
    Friend WithEvents CircleTextLabel As DevComponents.DotNetBar.Controls.ReflectionLabel
    Friend WithEvents CircularProgress As DevComponents.DotNetBar.Controls.CircularProgress
    Friend WithEvents BarProgress As DevComponents.DotNetBar.Controls.ProgressBarX
End Class
