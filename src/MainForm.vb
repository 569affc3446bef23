''' <summary>
''' Hides and shows the desktop icons from a tray icon by finding the shell list view window and
''' calling ShowWindow on it. Tray clicks and the tray menu go through ToggleIcons, which flips
''' IconsHidden and looks up the list view handle again on every call. Closing the window normally
''' only hides the form to the tray, and trayClose sets ForceClose first so that FormClosing shows
''' the icons and removes the tray icon. The ShowMainScreen and ForceRefresh settings are read at
''' startup and on each toggle, and only btnSaveSettings writes them. The form is 185 pixels high
''' when collapsed and 263 when the settings group is open.
''' </summary>
Public Class MainForm

#Region "Initialization"

    'Imports/declarations
    Private Declare Auto Function FindWindow Lib "user32.dll" (<MarshalAs(UnmanagedType.LPTStr)> ByVal lpClassName As String, <MarshalAs(UnmanagedType.LPTStr)> ByVal lpWindowName As String) As IntPtr
    Private Declare Auto Function FindWindowEx Lib "user32.dll" (ByVal parentHandle As IntPtr, ByVal childAfter As IntPtr, <MarshalAs(UnmanagedType.LPTStr)> ByVal lclassName As String, <MarshalAs(UnmanagedType.LPTStr)> ByVal windowTitle As String) As IntPtr
    Private Declare Auto Function ShowWindow Lib "user32.dll" (ByVal hwnd As IntPtr, ByVal nCmdShow As Integer) As Boolean
    Private Declare Function SHChangeNotify Lib "Shell32.dll" (ByVal wEventID As Integer, ByVal uFlags As Integer, ByVal dwItem1 As Integer, ByVal dwItem2 As Integer) As Integer

    Const SW_HIDE As Int32 = 0
    Const SW_SHOW As Int32 = 5

    Dim Version As String = "v1.0.4"
    ''' <summary>
    ''' Sent as the v query value by lnkUpdate, so "104" gives "?v=104".
    ''' </summary>
    Dim V_Update As String = "104"
    ''' <summary>
    ''' Holds the state the code last set, not one read back from the window, and ToggleIcons flips
    ''' it on every call, including calls with show = True.
    ''' </summary>
    Dim IconsHidden As Boolean = False
    Dim ForceClose As Boolean = False
    ''' <summary>
    ''' Limits the balloon from FormClosing to one showing, and MainForm_Shown clears it when the
    ''' app starts hidden, since that path has already shown one.
    ''' </summary>
    Dim ShowBalloon As Boolean = True

    Private Sub MainForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only trayClose sets ForceClose, so closing the window any other way, short of a logoff or
        ' shutdown, just hides it in the tray and leaves the icons as they are.
        If Not ForceClose AndAlso e.CloseReason <> CloseReason.WindowsShutDown Then
            ' Cancelling the close keeps the process and tray icon alive, so the icons can still
            ' be toggled from the tray.
            e.Cancel = True
            Me.WindowState = FormWindowState.Minimized
            Me.Hide()

            If ShowBalloon Then
                ShowBalloon = False
                TrayIcon.ShowBalloonTip(2000)
            End If
        Else
            ' Restores the icons on the way out, so a forced close or a shutdown does not leave
            ' the desktop without them.
            ToggleIcons(True)
            SHChangeNotify(&H8000000, 0, 0, 0)
            TrayIcon.Visible = False
        End If
    End Sub

    Private Sub MainForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' With ShowMainScreen off, the app starts straight in the tray.
        If (Not My.Settings.ShowMainScreen) Then
            Me.WindowState = FormWindowState.Minimized
            Me.Hide()

            ShowBalloon = False
            TrayIcon.ShowBalloonTip(2000)
        End If
    End Sub

    Private Sub MainForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblVersion.Text = Version
        grpSettings.Visible = False
        ' Matches the collapsed height that btnToggleSettings animates back to.
        Me.Height = 185
    End Sub

#End Region

#Region "Tray Events"

    Private Sub TrayIcon_MouseClick(sender As Object, e As MouseEventArgs) Handles TrayIcon.MouseClick
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            'Show context menu (not used because the Tray Icon automatically displays context menus
        Else


            'Toggle the icons
            ToggleIcons()
        End If
    End Sub

    Private Sub trayToggle_Click(sender As Object, e As EventArgs) Handles trayToggle.Click
        'Toggle icons visibility
        ToggleIcons()
    End Sub

    Private Sub trayVisit_Click(sender As Object, e As EventArgs) Handles trayVisit.Click
        'Visit site
        System.Diagnostics.Process.Start("http://www.toolsite.example/")
    End Sub

    Private Sub trayDonate_Click(sender As Object, e As EventArgs) Handles trayDonate.Click
        'Visit Donation link
        System.Diagnostics.Process.Start("https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=YOUR_BUTTON_ID")
    End Sub

    Private Sub trayShow_Click(sender As Object, e As EventArgs) Handles trayShow.Click
        Me.Show()
        Me.WindowState = FormWindowState.Normal

    End Sub

    Private Sub trayClose_Click(sender As Object, e As EventArgs) Handles trayClose.Click
        'Exit application
        ToggleIcons(True)
        ' Must be set before Close, or FormClosing would take the hide-to-tray branch and cancel
        ' the exit.
        ForceClose = True
        Me.Close()
    End Sub

#End Region

#Region "Helper Functions"

    ''' <summary>
    ''' Finds the SHELLDLL_DefView child of Progman, or else of the first WorkerW window that holds
    ''' one, then the SysListView32 in it that draws the desktop icons.
    ''' </summary>
    Private Function GetDesktopListviewHandle() As IntPtr
        Dim h As IntPtr, SHELLDLL_DefViewParenthWnd As IntPtr, SysListView32hWnd As IntPtr
        h = FindWindow("Progman", vbNullString)
        SHELLDLL_DefViewParenthWnd = FindWindowEx(h, System.IntPtr.Zero, "SHELLDLL_DefView", vbNullString)
        h = System.IntPtr.Zero
        ' Each pass hands the last WorkerW back as childAfter, so the search moves on to the next
        ' top-level WorkerW, and it stops when none is left.
        Do While SHELLDLL_DefViewParenthWnd = System.IntPtr.Zero
            h = FindWindowEx(System.IntPtr.Zero, h, "WorkerW", vbNullString)
            If h = System.IntPtr.Zero Then Exit Do
            SHELLDLL_DefViewParenthWnd = FindWindowEx(h, System.IntPtr.Zero, "SHELLDLL_DefView", vbNullString)
        Loop
        ' If neither Progman nor any WorkerW held a SHELLDLL_DefView, the parent handle here is
        ' still IntPtr.Zero.
        SysListView32hWnd = FindWindowEx(SHELLDLL_DefViewParenthWnd, System.IntPtr.Zero, "SysListView32", vbNullString)
        Return SysListView32hWnd
    End Function

    Private Sub ToggleIcons(Optional ByVal show As Boolean = False)
        'Toggle the flag for knowing if the icons are currently hidden

        IconsHidden = Not IconsHidden

        'Get a reference to the listview control that contains the icons
        Dim listview As IntPtr = GetDesktopListviewHandle()

        ' By default the call toggles, and a True argument always shows the icons whatever the
        ' flag says.
        If (Not show) Then
            'Show/hide icons
            ShowWindow(listview, If(IconsHidden, SW_HIDE, SW_SHOW))
        Else
            ShowWindow(listview, SW_SHOW)
        End If

        If (My.Settings.ForceRefresh) Then
            'Force refresh desktop
            SHChangeNotify(&H8000000, &H0, &H0, &H0)
        End If
    End Sub


#End Region

#Region "Donate"

    Private Sub Donate_Click(sender As Object, e As EventArgs) Handles Donate.Click
        'Visit Donation link
        System.Diagnostics.Process.Start("https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=YOUR_BUTTON_ID")
    End Sub

#End Region

#Region "Main Form Events"


    Private Sub lnkVisit_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkVisit.LinkClicked
        'Visit the site
        System.Diagnostics.Process.Start("http://www.toolsite.example/")
    End Sub

    Private Sub lnkUpdate_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkUpdate.LinkClicked
        'Visit the site
        System.Diagnostics.Process.Start("http://www.toolsite.example/projects/quick-icon-hider/?v=" & V_Update)
    End Sub

    Private Sub btnToggleSettings_Click(sender As Object, e As EventArgs) Handles btnToggleSettings.Click
        'Toggle alternate screen
        If (Not grpSettings.Visible) Then
            ' The checkboxes are reloaded from the saved settings each time the group opens, so
            ' unsaved edits from an earlier opening are lost.
            chkbxShowMainScreen.Checked = My.Settings.ShowMainScreen
            chkbxForceRefresh.Checked = My.Settings.ForceRefresh


            'Show settings group
            For i As Int32 = 185 To 263 Step 2

                ' Grows the form in 2-pixel steps over 40 heights on the UI thread, then shows the
                ' group once the form is full size.
                Me.Height = i

            Next

            grpSettings.Visible = True
            btnToggleSettings.Image = My.Resources.up
        Else
            ' The group is hidden first, and then the form shrinks back to 185.
            grpSettings.Visible = False

            'Show hide group
            For i As Int32 = 263 To 185 Step -2

                Me.Height = i

            Next

            btnToggleSettings.Image = My.Resources.down
        End If

    End Sub

#End Region

#Region "Settings"

    Private Sub btnSaveSettings_Click(sender As Object, e As EventArgs) Handles btnSaveSettings.Click
        'Save settings
        My.Settings.ShowMainScreen = chkbxShowMainScreen.Checked
        My.Settings.ForceRefresh = chkbxForceRefresh.Checked
        ' ShowMainScreen takes effect on the next start, and ForceRefresh on the next toggle.
        My.Settings.Save()



    End Sub

#End Region

End Class
