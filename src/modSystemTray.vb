Module modSystemTray
    Private IxviNexIcon As NotifyIcon 'The system tray icon
    Public UsesSystemTray As Boolean 'True if the user has decided to use the system tray when minimizing the program
    Public HasShownTrayMsg As Boolean 'True if the system tray message has already been shown to the user
    ''' <summary>
    ''' Reads IxviNexPlannerPath from modPages, so that path decides where this file lives.
    ''' </summary>
    Public TraySettingsPath As String = IxviNexPlannerPath & "\Data\traysettings.txt" 'The path to the tray settings file
    Sub LoadTraySettings()
        If Not System.IO.File.Exists(TraySettingsPath) Then 'If the tray settings file is missing, use the default settings.
            UsesSystemTray = False
            HasShownTrayMsg = False
        Else
            Using FileInput As New IO.StreamReader(TraySettingsPath) 'Otherwise, load the settings from the file.
                ' A missing line gives False. Text other than True or False makes
                ' Convert.ToBoolean throw.
                UsesSystemTray = Convert.ToBoolean(FileInput.ReadLine)
                HasShownTrayMsg = Convert.ToBoolean(FileInput.ReadLine)
                FileInput.Close()
                FileInput.Dispose()
            End Using
        End If
    End Sub
    Sub SaveTraySettings(ByVal UsesTray As Boolean, ByVal ShownMessage As Boolean)
        UsesSystemTray = UsesTray 'Saves the system tray settings.
        HasShownTrayMsg = ShownMessage
        ' Deleting the file resets both settings to False on the next load, so the balloon message
        ' will show again.
        If UsesTray Then 'Writes the system tray settings to the file if the program should run in the system tray. If not, delete the file.
            ' The Data folder must already exist because StreamWriter does not create it. SavePage
            ' creates it.
            Using FileOutput As New IO.StreamWriter(TraySettingsPath)
                FileOutput.WriteLine(Convert.ToString(UsesTray))
                FileOutput.WriteLine(Convert.ToString(ShownMessage))
                FileOutput.Flush()
                FileOutput.Close()
                FileOutput.Dispose()
            End Using
        Else
            IO.File.Delete(TraySettingsPath)
        End If
    End Sub
    Sub MinimizeToTray()
        IxviNexPlanner.WindowState = FormWindowState.Minimized 'Minimizes the window ...
        IxviNexPlanner.Visible = False '... hides the window ...
        ' A fresh icon is made on every minimize, and the restore handlers dispose it.
        IxviNexIcon = New NotifyIcon() '... and transfers it to the system tray.
        Dim IconContext As New ContextMenu
        IconContext.MenuItems.Add("Open", AddressOf MenuItemOpen)
        IconContext.MenuItems.Add("Exit", AddressOf MenuItemExit)
        IxviNexIcon.ContextMenu = IconContext
        IxviNexIcon.Icon = IxviNexPlanner.Icon
        IxviNexIcon.Visible = True
        If Not HasShownTrayMsg Then
            IxviNexIcon.BalloonTipText = "The IxviNex Planner is now running in the system tray."
            IxviNexIcon.ShowBalloonTip(0)
            ' Saving here keeps the balloon to the first minimize only. It also records that the
            ' tray is in use.
            SaveTraySettings(True, True)
        End If
        AddHandler IxviNexIcon.MouseDoubleClick, AddressOf IconDoubleClick 'Handles events.
    End Sub
    Sub IconDoubleClick(ByVal sender As Object, ByVal e As EventArgs)
        IxviNexPlanner.Visible = True
        IxviNexPlanner.WindowState = FormWindowState.Normal
        IxviNexPlanner.Show()
        ' Disposing removes the icon from the tray, so only the window remains.
        IxviNexIcon.Dispose()
    End Sub
    Sub MenuItemOpen(ByVal sender As Object, ByVal e As EventArgs)
        IxviNexPlanner.Visible = True
        IxviNexPlanner.WindowState = FormWindowState.Normal
        IxviNexPlanner.Show()
        IxviNexIcon.Dispose()
    End Sub
    Sub MenuItemExit(ByVal sender As Object, ByVal e As EventArgs)
        ' The icon is gone before the prompt. If the user answers No, the program carries on as a
        ' normal window with no tray icon.
        IxviNexIcon.Dispose()
        If HasModified Then
            IxviNexPlanner.Visible = True
            IxviNexPlanner.WindowState = FormWindowState.Normal
            IxviNexPlanner.Show()
            Dim result As MsgBoxResult = MsgBox("Are you sure you want to exit? Any unsaved changes will be discarded.", vbYesNo, "IxviNex Planner")
            If result = MsgBoxResult.Yes Then
                modPages.EndProgram()
            End If
        Else
            modPages.EndProgram()
        End If
    End Sub
End Module
