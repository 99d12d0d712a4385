''' <summary>
''' A host for ProgressDialog: a form with the control centred on it, advancing on a timer until its
''' cancel button is clicked. Run with "bar" for the bar layout, else it shows the dial.
''' </summary>
Module Program
    Private WithEvents mDialog As New ProgressDialog
    Private WithEvents mTimer As New Timer With {.Interval = 300}

    Sub Main(ByVal args As String())
        Dim host As New Form With {.Width = 600, .Height = 400}
        host.Controls.Add(mDialog)
        mDialog.UseCircleLayout = Not (args.Length > 0 AndAlso args(0) = "bar")
        mDialog.OwnerForm = host
        mDialog.CancelPanelVisible = True
        mDialog.Maximum = 20
        mDialog.Start()
        mTimer.Start()
        Application.Run(host)
    End Sub

    Private Sub mTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles mTimer.Tick
        mDialog.Advance()
    End Sub

    Private Sub mDialog_CancelRequested(ByRef Cancel As Boolean) Handles mDialog.CancelRequested
        mTimer.Stop()
        mDialog.Dismiss()
    End Sub
End Module
