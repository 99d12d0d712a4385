''' <summary>
''' ProgressDialog as a host program uses it: put on a form that is shown.
''' </summary>
Public Class ProgressDialogTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets its own form and dialog, since xUnit constructs the class anew per test.
    ''' </summary>
    Private ReadOnly mHost As New Form With {.Width = 600, .Height = 400}
    Private ReadOnly mDialog As New ProgressDialog

    ''' <summary>
    ''' The host is shown first because a WinForms control reports Visible as False while its parent
    ''' form is hidden, which would break the visibility asserts.
    ''' </summary>
    Public Sub New()
        mHost.Controls.Add(mDialog)
        mHost.Show()
    End Sub

    ''' <summary>
    ''' Disposing the form also disposes the dialog it contains.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        mHost.Dispose()
    End Sub

    <Fact>
    Public Sub BarLayoutShowsTheValueWithItsFlooredPercentage()
        mDialog.UseCircleLayout = False
        Assert.True(mDialog.BarPanel.Visible)
        Assert.False(mDialog.CirclePanel.Visible)

        ' With the default Maximum of 12, 5 / 12 = 0.4166, which is floored to 41%.
        mDialog.Value = 5
        Assert.Equal(5, mDialog.BarProgress.Value)
        Assert.Equal("41%", mDialog.BarProgress.Text)

        ' Maximum 0 must yield 0% rather than a division error.
        mDialog.Maximum = 0
        Assert.Equal("0%", mDialog.BarProgress.Text)
    End Sub

    <Fact>
    Public Sub DialLayoutIsTheDefaultAndTakesTheValue()
        Assert.True(mDialog.CirclePanel.Visible)
        Assert.False(mDialog.BarPanel.Visible)
        mDialog.Value = 3
        Assert.Equal(3, mDialog.CircularProgress.Value)

        ' The bar still holds 0 afterwards, so values set while the dial is shown never reach the
        ' bar.
        mDialog.UseCircleLayout = False
        mDialog.UseCircleLayout = True
        Assert.True(mDialog.CirclePanel.Visible)
        Assert.False(mDialog.BarPanel.Visible)
        mDialog.Value = 4
        Assert.Equal(4, mDialog.CircularProgress.Value)
        Assert.Equal(0, mDialog.BarProgress.Value)
    End Sub

    <Fact>
    Public Sub DialShowsItsPercentageCaptionsAndTurning()
        ' Setting 1 reads back as -1, the value of True as an Integer in VB, so any nonzero
        ' setting shows the text.
        mDialog.ProgressTextShown = 1
        Assert.True(mDialog.CircularProgress.ProgressTextVisible)
        Assert.Equal(-1, mDialog.ProgressTextShown)
        mDialog.ProgressTextShown = 0
        Assert.False(mDialog.CircularProgress.ProgressTextVisible)
        Assert.Equal(0, mDialog.ProgressTextShown)

        mDialog.CircleText = "circle"
        mDialog.BarText = "bar"
        Assert.Equal("circle", mDialog.CircleTextLabel.Text)
        Assert.Equal("bar", mDialog.BarTextLabel.Text)

        mDialog.IsRunning = True
        Assert.True(mDialog.CircularProgress.IsRunning)
    End Sub

    <Fact>
    Public Sub AdvanceWrapsAfterMaximumAndWaitsWhileRunning()
        ' The default Maximum is 12: twelve steps reach 12, and the thirteenth wraps to 0.
        For i As Integer = 1 To 12
            mDialog.Advance()
        Next
        Assert.Equal(12, mDialog.Value)
        mDialog.Advance()
        Assert.Equal(0, mDialog.Value)

        ' While IsRunning is set, Advance leaves Value unchanged.
        mDialog.IsRunning = True
        mDialog.Advance()
        Assert.Equal(0, mDialog.Value)
    End Sub

    <Fact>
    Public Sub ValueOutsideTheRangeIsIgnoredAndANewMaximumRestartsAtZero()
        ' Out-of-range values are dropped, not clamped: -1 and 13 leave 7 in place.
        mDialog.Value = 7
        mDialog.Value = -1
        mDialog.Value = 13
        Assert.Equal(7, mDialog.Value)

        ' A new Maximum resets Value to 0, after which 20 is accepted and passed to the dial.
        mDialog.Maximum = 20
        Assert.Equal(0, mDialog.Value)
        mDialog.Value = 20
        Assert.Equal(20, mDialog.CircularProgress.Value)
    End Sub

    <Fact>
    Public Sub StartRestartsAndShowsDismissStopsAndHides()
        mDialog.Value = 5
        mDialog.IsRunning = True
        mDialog.Dismiss()
        Assert.False(mDialog.CircularProgress.IsRunning)
        Assert.False(mDialog.Visible)

        mDialog.Start()
        Assert.Equal(0, mDialog.Value)
        Assert.True(mDialog.Visible)
    End Sub

    <Fact>
    Public Sub CancelRowFitsAndItsButtonRequestsOncePerStart()
        mDialog.CancelPanelVisible = True
        Assert.Equal(mDialog.CirclePanel.Height + mDialog.CancelPanel.Height, mDialog.Height)
        mDialog.CancelPanelVisible = False
        Assert.Equal(mDialog.CirclePanel.Height, mDialog.Height)

        Dim requests As Integer = 0
        ' The counter shows that a second click raises no further request.
        AddHandler mDialog.CancelRequested, Sub(ByRef cancel As Boolean) requests += 1
        mDialog.CancelButton.PerformClick()
        mDialog.CancelButton.PerformClick()
        Assert.Equal(1, requests)
        Assert.False(mDialog.CancelButton.Enabled)

        mDialog.Start()
        Assert.True(mDialog.CancelButton.Enabled)
    End Sub

    <Fact>
    Public Sub OwnerFormCentresTheControlOnIt()
        mDialog.OwnerForm = mHost
        ' The difference between the right and left margins must be within one pixel, allowing for
        ' rounding when halving an odd gap.
        Assert.InRange(mHost.Width - (2 * mDialog.Left + mDialog.Width), -1, 1)
        Assert.InRange(mHost.Height - (2 * mDialog.Top + mDialog.Height), -1, 1)
    End Sub
End Class
