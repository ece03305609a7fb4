''' <summary>
''' Stores one planner page, made of eleven rich-text boxes on the main form, as RTF files in a
''' per-page folder under the user's application-data directory. LoadPage calls ClearPage before it
''' reads anything. It also resets the formatting controls and the navigation buttons. SavePage and
''' LoadPage both clear HasModified, which the tray's exit handler checks before asking about
''' unsaved changes. EndProgram disposes the forms and ends the process.
''' </summary>
Module modPages
    ''' <summary>
    ''' Each page folder is placed under this root as "\Data\Page N".
    ''' </summary>
    Public IxviNexPlannerPath As String = (Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\IxviNex Planner")
    Public PageNumber As Integer
    Public Textbox As System.Windows.Forms.RichTextBox
    Public VersionNum As Double = 1.1
    Public HasModified As Boolean
    Sub ClearPage()
        With IxviNexPlanner
            .txtDate.Text = Nothing
            .txtSubject1.Text = Nothing
            .txtSubject2.Text = Nothing
            .txtSubject3.Text = Nothing
            .txtSubject4.Text = Nothing
            .txtSubject5.Text = Nothing
            .txtSubject1Info.Text = Nothing
            .txtSubject2Info.Text = Nothing
            .txtSubject3Info.Text = Nothing
            .txtSubject4Info.Text = Nothing
            .txtSubject5Info.Text = Nothing
        End With
    End Sub
    Sub SavePage()
        ' The page number is fixed at "1", so every save writes to "Data\Page 1" whatever
        ' PageNumber holds.
        Dim strPageNumber As String = "1"
        Dim IxviNexDataDir As String = (IxviNexPlannerPath & "\Data\Page " & strPageNumber)
        ' CreateDirectory also creates the intermediate Data folder if it is absent.
        If Not System.IO.Directory.Exists(IxviNexDataDir) Then
            System.IO.Directory.CreateDirectory(IxviNexDataDir)
        End If
        ' The trailing backslash is added only after the existence check, so the file names below
        ' can be appended directly.
        IxviNexDataDir = (IxviNexDataDir & "\")
        With IxviNexPlanner
            .txtDate.SaveFile(IxviNexDataDir & "Date.rtf")
            .txtSubject1.SaveFile(IxviNexDataDir & "Subject1.rtf")
            .txtSubject2.SaveFile(IxviNexDataDir & "Subject2.rtf")
            .txtSubject3.SaveFile(IxviNexDataDir & "Subject3.rtf")
            .txtSubject4.SaveFile(IxviNexDataDir & "Subject4.rtf")
            .txtSubject5.SaveFile(IxviNexDataDir & "Subject5.rtf")
            .txtSubject1Info.SaveFile(IxviNexDataDir & "Subject1Info.rtf")
            .txtSubject2Info.SaveFile(IxviNexDataDir & "Subject2Info.rtf")
            .txtSubject3Info.SaveFile(IxviNexDataDir & "Subject3Info.rtf")
            .txtSubject4Info.SaveFile(IxviNexDataDir & "Subject4Info.rtf")
            .txtSubject5Info.SaveFile(IxviNexDataDir & "Subject5Info.rtf")
        End With
        ' This line is reached only after all eleven writes succeed; if a SaveFile throws, the
        ' flag stays set.
        HasModified = False
    End Sub
    Sub LoadPage()
        Dim intPageNum As Integer = 1
        Dim strPageNumber As String = "1"
        Dim IxviNexDataDir As String = (IxviNexPlannerPath & "\Data\Page " & strPageNumber)
        ' Clearing first means a page with no saved folder shows empty boxes rather than the
        ' previous contents.
        ClearPage()
        PageNumber = intPageNum
        With IxviNexPlanner
            .Text = ("IxviNex Planner" & ": Page " & intPageNum)
            ' PageNumber 1 shows only Next, 5 shows both buttons, and Integer.MaxValue shows only
            ' Previous.
            If PageNumber > 1 And PageNumber < Integer.MaxValue Then
                .cmdNext.Visible = True
                .cmdPrevious.Visible = True
            ElseIf PageNumber >= Integer.MaxValue Then
                .cmdNext.Visible = False
                .cmdPrevious.Visible = True
            ElseIf PageNumber = 1 Then
                .cmdNext.Visible = True
                .cmdPrevious.Visible = False
            End If
            .cmdBold.ForeColor = System.Windows.Forms.Control.DefaultForeColor
            .cmdItalics.ForeColor = System.Windows.Forms.Control.DefaultForeColor
            .cmdUnderline.ForeColor = System.Windows.Forms.Control.DefaultForeColor
            .cmdStrikeout.ForeColor = System.Windows.Forms.Control.DefaultForeColor
            .cmbColors.SelectedIndex = 0
            .lblColor.BackColor = System.Drawing.Color.Black
            .cmbFont.SelectedIndex = 2
            ' A missing folder means the page was never saved, so it stays empty and unmodified.
            If Not System.IO.Directory.Exists(IxviNexDataDir) Then
                HasModified = False
            Else
                IxviNexDataDir = (IxviNexDataDir & "\")
                ' Once the folder exists, all eleven files must be present, because LoadFile
                ' throws on a missing file.
                .txtDate.LoadFile(IxviNexDataDir & "Date.rtf")
                .txtSubject1.LoadFile(IxviNexDataDir & "Subject1.rtf")
                .txtSubject2.LoadFile(IxviNexDataDir & "Subject2.rtf")
                .txtSubject3.LoadFile(IxviNexDataDir & "Subject3.rtf")
                .txtSubject4.LoadFile(IxviNexDataDir & "Subject4.rtf")
                .txtSubject5.LoadFile(IxviNexDataDir & "Subject5.rtf")
                .txtSubject1Info.LoadFile(IxviNexDataDir & "Subject1Info.rtf")
                .txtSubject2Info.LoadFile(IxviNexDataDir & "Subject2Info.rtf")
                .txtSubject3Info.LoadFile(IxviNexDataDir & "Subject3Info.rtf")
                .txtSubject4Info.LoadFile(IxviNexDataDir & "Subject4Info.rtf")
                .txtSubject5Info.LoadFile(IxviNexDataDir & "Subject5Info.rtf")
                HasModified = False
            End If
        End With
    End Sub
    ''' <summary>
    ''' End stops the process at once, so no code after a call to EndProgram runs.
    ''' </summary>
    Sub EndProgram()
        IxviNexPlanner.Dispose()
        frmInfo.Dispose()
        frmSettings.Dispose()
        Application.Exit()
        End
    End Sub
End Module
