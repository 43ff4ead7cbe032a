''' <summary>The tray icon and its menu.</summary>
Public Class TrayTests
    ''' <summary>
    ''' Both folders point at one fresh, empty folder before Form1 is shown, so the tray icon and
    ''' its menu exist before each test.
    ''' </summary>
    Public Sub New()
        Reset()
        Config("ImgFolder1=" & Folder("tray"), "ImgFolder2=" & Folder("tray"))
        Run(Sub() Forms.Form1.Show())
    End Sub

    <Fact>
    Public Sub TheMenuOpensTheSettingsShowsTheNextTimeAndEnds()
        Run(Sub() Forms.Form1.設定画面を開くToolStripMenuItem.PerformClick())
        Assert.True(Run(Function() Forms.SetteiForm.Visible))

        ' A mouse move over the tray icon sets its tooltip to a fixed prefix followed by
        ' JikaiLabel's text.
        Run(Sub() Raise(Forms.Form1.NotifyIcon1, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 1, 1, 0)))
        Assert.Equal("次回の表示時刻：  " & Run(Function() Forms.Form1.JikaiLabel.Text), Run(Function() Forms.Form1.NotifyIcon1.Text))

        ' The instance is kept because Forms.Form1 would create a new form once the default one is
        ' disposed.
        Dim form = Run(Function() Forms.Form1)
        Run(Sub() form.終了ToolStripMenuItem.PerformClick())
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub TheSettingsAreRefusedWhileTheBreakWindowShows()
        ' While TimerWindowForm shows, the menu item and a left double-click on the tray icon are
        ' both refused, each with the same message, and SetteiForm stays hidden.
        Run(Sub() Forms.TimerWindowForm.Show())

        Run(Sub()
                Forms.Form1.設定画面を開くToolStripMenuItem.PerformClick()
                Raise(Forms.Form1.NotifyIcon1, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 1, 1, 0))
            End Sub)

        Assert.Equal({"休憩ウィンドウ表示中は設定画面を開くことは出来ません。", "休憩ウィンドウ表示中は設定画面を開くことは出来ません。"}, Messages)
        Assert.False(Run(Function() Forms.SetteiForm.Visible))
    End Sub
End Class
