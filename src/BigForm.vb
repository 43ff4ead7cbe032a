''' <summary>
''' The simple lock of the break (透明 / 半透明 / 不透明): a form with no border and no taskbar entry
''' that covers the whole screen. TimerWindowForm sets its Opacity before it shows it.
''' </summary>
Public Class BigForm

    Private Sub BigForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Bounds = Screen.PrimaryScreen.Bounds
    End Sub

End Class
