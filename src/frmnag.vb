''' <summary>
''' Shows a notice that can't be dismissed at once: loading disables the OK button and starts the
''' timer, and clicking OK later only hides the form.
''' </summary>
Public Class frmnag

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub frmnag_Load( _
                        ByVal sender As System.Object, _
                        ByVal e As System.EventArgs _
                        ) Handles MyBase.Load

        Me.NagOkButton.Enabled = False
        Me.NagTimer.Start()

    End Sub

    Private Sub NagOkButton_Click( _
                        ByVal sender As System.Object, _
                        ByVal e As System.EventArgs _
                        ) Handles NagOkButton.Click

        Me.Hide()


    End Sub

    Private Sub NagTimer_Tick( _
                        ByVal sender As Object, _
                        ByVal e As System.EventArgs _
                        ) Handles NagTimer.Tick

        ' Stopping the timer first makes this run only once, so the button is enabled after a
        ' single timer interval.
        Me.NagTimer.Stop()
        Me.NagOkButton.Enabled = True

    End Sub

End Class
