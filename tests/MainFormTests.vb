''' <summary>
''' One test a job, through MainForm as the program starts it. The desktop is the stand-in in
''' stubs/ (libuser32.so on LD_LIBRARY_PATH); the browser is stubs/xdg-open on PATH, which Mono
''' reaches through stubs/shellexec.c (LD_PRELOAD).
''' </summary>
Public Class MainFormTests
    Implements IDisposable

    ''' <summary>
    ''' These declarations let the tests read and rearrange desktop windows directly instead of
    ''' relying on what the form reports about them.
    ''' </summary>
    <DllImport("user32.dll")> Private Shared Function FindWindow(className As String, title As String) As IntPtr
    End Function
    <DllImport("user32.dll")> Private Shared Function FindWindowEx(parent As IntPtr, after As IntPtr, className As String, title As String) As IntPtr
    End Function
    <DllImport("user32.dll")> Private Shared Function IsWindowVisible(hwnd As IntPtr) As Boolean
    End Function
    <DllImport("user32.dll")> Private Shared Function SetParent(hwnd As IntPtr, parent As IntPtr) As IntPtr
    End Function

    Private ReadOnly form As MainForm

    ''' <summary>
    ''' The form reads its settings when it is built, so they are saved first: main screen shown and
    ''' forced refresh off, which the settings panel test expects to see.
    ''' </summary>
    Public Sub New()
        SaveSettings(True, False)
        form = New MainForm()
    End Sub

    ' Mono's NotifyIcon does not join the form's components, so the form's Dispose leaves it to a
    ' finalizer that calls into X11 after the display is gone.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' The tray icon is disposed before the form because the form's own Dispose does not reach
        ' it.
        form.TrayIcon.Dispose()
        form.Dispose()
    End Sub

    ''' <summary>
    ''' Saving to disk matters because a later MainForm or a fresh MySettings instance reads the
    ''' persisted values, not this in-memory state.
    ''' </summary>
    Private Shared Sub SaveSettings(showMainScreen As Boolean, forceRefresh As Boolean)
        Global.Quick_Icon_Hider.My.Settings.ShowMainScreen = showMainScreen
        Global.Quick_Icon_Hider.My.Settings.ForceRefresh = forceRefresh
        Global.Quick_Icon_Hider.My.Settings.Save()
    End Sub

    Private Shared Function IconsVisible() As Boolean
        ' The icons are checked only under Progman, so the WorkerW case in the toggle test checks
        ' its own list view handle instead.
        Dim defView As IntPtr = FindWindowEx(FindWindow("Progman", Nothing), IntPtr.Zero, "SHELLDLL_DefView", Nothing)
        Return IsWindowVisible(FindWindowEx(defView, IntPtr.Zero, "SysListView32", Nothing))
    End Function

    <Fact>
    Public Sub StartShowsVersionCollapsed_OrGoesStraightToTray()
        form.Show()
        Application.DoEvents()
        Assert.True(form.Visible)
        Assert.Equal("v1.0.4", form.lblVersion.Text)
        ' 185 is the collapsed height; the settings test expects the form to return to it after
        ' the panel is closed.
        Assert.Equal(185, form.Height)

        ' With the main screen turned off, a new form stays hidden even after Show, leaving only
        ' the tray icon.
        SaveSettings(False, False)
        Using trayOnly As New MainForm()
            trayOnly.Show()
            Application.DoEvents()
            Assert.False(trayOnly.Visible)
            trayOnly.TrayIcon.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub CloseHidesToTray_AndShowBringsItBack()
        form.Show()
        ' Closing is cancelled and the form is hidden, so the same instance can be brought back
        ' from the tray.
        form.Close()
        Assert.False(form.IsDisposed)
        Assert.False(form.Visible)

        form.trayShow.PerformClick()
        Assert.True(form.Visible)
        Assert.Equal(FormWindowState.Normal, form.WindowState)

        ' A logoff or shutdown is let through, and hidden icons come back.
        form.trayToggle.PerformClick()
        ' OnFormClosing is protected, so reflection is used to raise closing with a shutdown
        ' reason. The toggle just before hides the icons, so the visibility check proves they were
        ' restored.
        Dim shutdown As New FormClosingEventArgs(CloseReason.WindowsShutDown, False)
        GetType(Form).GetMethod("OnFormClosing", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form, {shutdown})
        Assert.False(shutdown.Cancel)
        Assert.True(IconsVisible())
    End Sub

    <Fact>
    Public Sub SettingsPanelOpensFromSavedSettings_SavesBoth_AndCollapses()
        form.Show()
        form.btnToggleSettings.PerformClick()
        Assert.True(form.grpSettings.Visible)
        Assert.True(form.chkbxShowMainScreen.Checked)
        Assert.False(form.chkbxForceRefresh.Checked)

        ' Two clicks close and reopen the panel, and the unsaved tick is expected to be replaced
        ' by the saved value.
        form.chkbxForceRefresh.Checked = True
        form.btnToggleSettings.PerformClick()
        form.btnToggleSettings.PerformClick()
        Assert.False(form.chkbxForceRefresh.Checked)

        form.chkbxShowMainScreen.Checked = False
        form.chkbxForceRefresh.Checked = True
        form.btnSaveSettings.PerformClick()
        ' A separate settings instance proves that Save wrote the values through, rather than only
        ' changing the shared instance.
        Dim saved As New Global.Quick_Icon_Hider.My.MySettings()
        Assert.False(saved.ShowMainScreen)
        Assert.True(saved.ForceRefresh)

        form.btnToggleSettings.PerformClick()
        Assert.False(form.grpSettings.Visible)
        Assert.Equal(185, form.Height)
    End Sub

    <Fact>
    Public Sub TrayToggleHidesThenShowsTheIcons()
        ' Each click flips the state, so two clicks return the icons to shown.
        form.trayToggle.PerformClick()
        Assert.False(IconsVisible())
        form.trayToggle.PerformClick()
        Assert.True(IconsVisible())

        ' With a wallpaper slideshow the desktop view sits under a WorkerW window, not Progman.
        Dim progman As IntPtr = FindWindow("Progman", Nothing)
        Dim defView As IntPtr = FindWindowEx(progman, IntPtr.Zero, "SHELLDLL_DefView", Nothing)
        Dim listView As IntPtr = FindWindowEx(defView, IntPtr.Zero, "SysListView32", Nothing)
        ' The list view handle was taken before the move and stays a child of the moved view. The
        ' Finally block puts it back so later tests find it under Progman again.
        SetParent(defView, FindWindow("WorkerW", Nothing))
        Try
            form.trayToggle.PerformClick()
            Assert.False(IsWindowVisible(listView))
            form.trayToggle.PerformClick()
            Assert.True(IsWindowVisible(listView))
        Finally
            SetParent(defView, progman)
        End Try
    End Sub

    <Fact>
    Public Sub TrayCloseRestoresHiddenIcons_AndClosesTheForm()
        form.Show()
        form.trayToggle.PerformClick()
        form.trayClose.PerformClick()
        Assert.True(IconsVisible())
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub UpdateLinkHandsTheVersionedPageToTheBrowser()
        Dim log As String = IO.Path.GetTempFileName()
        Environment.SetEnvironmentVariable("BROWSER_LOG", log)
        form.Show()
        ' OnLinkClicked is protected, so reflection raises LinkClicked for the label's first link.
        GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
            .Invoke(form.lnkUpdate, {New LinkLabelLinkClickedEventArgs(form.lnkUpdate.Links(0))})
        ' The browser runs as a separate process, so the log is polled every 50 ms until it has
        ' text or ten seconds pass.
        Dim deadline As Date = Date.Now.AddSeconds(10)
        While IO.File.ReadAllText(log) = "" AndAlso Date.Now < deadline
            Threading.Thread.Sleep(50)
        End While
        ' Trim drops any trailing newline the browser wrote; the query carries the version digits
        ' without their dots.
        Assert.Equal("http://www.toolsite.example/projects/quick-icon-hider/?v=104", IO.File.ReadAllText(log).Trim())
    End Sub

End Class
