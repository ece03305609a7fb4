Imports System.Reflection
Imports Planner

''' <summary>One test for each thing the program does, through the running program's own window.</summary>
Public Class JobTests
    <Fact>
    Public Sub Start_OpensPageOneAndMakesTheDataFolder()
        ' Reading Form starts the program on first use. The title is expected to name page 1
        ' whichever tests ran before.
        Assert.Equal("IxviNex Planner: Page 1", Ui(Function() Form.Text))
        Assert.True(Ui(Function() Form.Visible))
        ' IxviNexPlannerPath is a fresh temporary folder named with a new GUID, set before the
        ' window exists, so a Data folder there can only have been made by the program.
        Assert.True(Directory.Exists(IxviNexPlannerPath & "\Data"))
    End Sub

    <Fact>
    Public Sub SaveButton_WritesElevenFilesAndSaysSo()
        Ui(Sub() Form.txtSubject1.Text = "Maths")
        ' Changing a box's text alone is expected to mark the page as modified.
        Assert.True(Ui(Function() HasModified))
        ' Answering polls every 200 ms for a window titled "IxviNex Planner" while the click runs,
        ' then presses its OK. It returns True only if that message box actually opened.
        Assert.True(Answering("IxviNex Planner", Sub() Form.cmdSave.PerformClick(), Sub(Box) Click(Box, "OK")))
        ' The save is expected to leave exactly 11 .rtf files in the page's folder.
        Assert.Equal(11, Directory.GetFiles(IxviNexPlannerPath & "\Data\Page 1", "*.rtf").Length)
        ' A successful save clears the modified flag.
        Assert.False(Ui(Function() HasModified))
    End Sub

    <Fact>
    Public Sub ReopenedPage_HasTheSavedTextAndBold()
        ' The whole round trip runs in one call on the program's thread, so nothing else happens
        ' between saving, clearing and loading. Whatever shows afterwards must therefore come from
        ' the saved files.
        Ui(Sub()
               Form.txtSubject1Info.Text = "Read chapter 4"
               Form.txtSubject1Info.Select(0, 4)
               ' PressCtrl raises the box's KeyDown with Keys.Control Or Keys.B, the same way the
               ' window receives Ctrl+B.
               PressCtrl(Form.txtSubject1Info, Keys.B)
               SavePage()
               ClearPage()
               LoadPage()
           End Sub)
        ' Mono's RichTextBox ends the text it loads with a line break.
        Assert.Equal("Read chapter 4", Ui(Function() Form.txtSubject1Info.Text).TrimEnd())
        ' In "Read chapter 4", index 3 is the "d" of "Read", inside the bolded first four
        ' characters. Index 5 is the "c" after the space at index 4, so it must have stayed plain.
        Assert.True(Ui(Function() StyleAt(Form.txtSubject1Info, 3)).HasFlag(FontStyle.Bold))
        Assert.False(Ui(Function() StyleAt(Form.txtSubject1Info, 5)).HasFlag(FontStyle.Bold))
    End Sub

    <Fact>
    Public Sub DateBox_ShowsCalendarAndTakesThePickedDate()
        ' Three days back stays within the calendar's MaxDate of today. Today is midnight, so
        ' Picked carries no time part.
        Dim Picked As Date = Today.AddDays(-3)
        ' ClickAt focuses the date box and raises a left MouseDown at x=5, which is what opens the
        ' calendar.
        Ui(Sub() ClickAt(Form.txtDate, 5))
        Assert.True(Ui(Function() Form.calDate.Visible))
        Assert.Equal(Today, Ui(Function() Form.calDate.MaxDate))
        Ui(Sub()
               ' SetDate only moves the selection, and DateSelected normally comes from a mouse
               ' pick. The test focuses the calendar as a click would and then raises the event
               ' itself.
               Form.calDate.Focus()
               Form.calDate.SetDate(Picked)
               Raise(Form.calDate, "OnDateSelected", New DateRangeEventArgs(Picked, Picked))
           End Sub)
        ' CStr of a midnight Date gives the short date alone, so the box must hold exactly that
        ' string.
        Assert.Equal(CStr(Picked), Ui(Function() Form.txtDate.Text))
    End Sub

    <Fact>
    Public Sub CtrlB_BoldsTheSelectionAndASecondPressTakesItOff()
        Dim Box As RichTextBox = Form.txtSubject2Info
        Ui(Sub()
               Box.Text = "Bold me"
               Box.Select(0, 4)
               PressCtrl(Box, Keys.B)
           End Sub)
        Assert.Equal(Color.Blue, Ui(Function() Form.cmdBold.ForeColor))
        ' And-ing the two styles keeps Bold only if both index 0 and index 3 are bold, which
        ' covers both ends of "Bold". Index 4 is the space after it.
        Assert.True(Ui(Function() StyleAt(Box, 0) And StyleAt(Box, 3)).HasFlag(FontStyle.Bold))
        Assert.False(Ui(Function() StyleAt(Box, 4)).HasFlag(FontStyle.Bold))
        ' The same selection and the same keys again act as a toggle and must remove the bold.
        Ui(Sub()
               Box.Select(0, 4)
               PressCtrl(Box, Keys.B)
           End Sub)
        Assert.NotEqual(Color.Blue, Ui(Function() Form.cmdBold.ForeColor))
        Assert.False(Ui(Function() StyleAt(Box, 0)).HasFlag(FontStyle.Bold))
    End Sub

    <Fact>
    Public Sub ToolbarButtons_StyleTheFocusedBox()
        Dim Box As RichTextBox = Form.txtSubject3Info
        Ui(Sub()
               Box.Text = "styled"
               Box.Focus()
               ' The selection is set again before each button, so each click acts on all six
               ' letters whatever the previous click left selected.
               Box.Select(0, 6)
               Form.cmdItalics.PerformClick()
               Box.Select(0, 6)
               Form.cmdUnderline.PerformClick()
               Box.Select(0, 6)
               Form.cmdStrikeout.PerformClick()
           End Sub)
        ' Equal rather than HasFlag: the last letter must carry exactly these three styles and no
        ' Bold.
        Assert.Equal(FontStyle.Italic Or FontStyle.Underline Or FontStyle.Strikeout, Ui(Function() StyleAt(Box, 5)))
        Assert.Equal(Color.Blue, Ui(Function() Form.cmdStrikeout.ForeColor))
    End Sub

    <Fact>
    Public Sub ColourList_ColoursTheSelectionAndTheSwatch()
        Dim Box As RichTextBox = Form.txtSubject4Info
        Ui(Sub()
               ' The box is focused before the colour list takes the focus, so the pick must land
               ' on the box last used rather than the list.
               Box.Focus()
               Box.Text = "red text"
               Box.Select(0, 3)
               Form.cmbColors.Focus()
               ' The assertions below expect index 2 of the list to be red.
               Form.cmbColors.SelectedIndex = 2
           End Sub)
        Assert.Equal(Color.Red, Ui(Function() Form.lblColor.BackColor))
        Assert.Equal(Color.Red, Ui(Function()
                                       Box.Select(1, 1)
                                       ' Index 1 is the "e" of "red", inside the coloured range.
                                       Return Box.SelectionColor
                                   End Function))
        ' Moving on from a selection of two colours refreshes the list and leaves the text alone.
        Ui(Sub()
               Box.Focus()
               ' Selecting all of "red text" covers red and uncoloured characters together. The
               ' Right key then moves on from that mixed selection.
               Box.Select(0, 8)
               Raise(Box, "OnKeyDown", New KeyEventArgs(Keys.Right))
           End Sub)
        ' ToArgb compares only the colour value; Color equality would also compare names, and a
        ' colour read back from the box may not be the named Red.
        Assert.Equal(Color.Red.ToArgb(), Ui(Function()
                                                Box.Select(1, 1)
                                                Return Box.SelectionColor.ToArgb()
                                            End Function))
        ' A reopened page gives the box unnamed colours; the list still names them.
        Ui(Sub()
               ' After saving and loading, the box's colours come from the files. The click at x=5
               ' then puts the caret near the first red character for the list to read.
               SavePage()
               LoadPage()
               Box.Select(1, 1)
               ClickAt(Box, 5)
           End Sub)
        ' The list must show "Red" even though the colour it read back from the reopened page
        ' carries no name.
        Assert.Equal("Red", Ui(Function() Form.cmbColors.Text))
    End Sub

    <Fact>
    Public Sub FontList_SetsTheFontAtEightPointKeepingStyles()
        Dim Box As RichTextBox = Form.txtSubject5Info
        Ui(Sub()
               Box.Focus()
               Box.Text = "serif"
               Box.Select(0, 5)
               ' Ctrl+U is set first so the font change can be checked for keeping the underline.
               PressCtrl(Box, Keys.U)
               Box.Select(0, 5)
               ' The font list gets a click before its index changes, in the order a user opening
               ' it would produce.
               Raise(Form.cmbFont, "OnClick", EventArgs.Empty)
               Form.cmbFont.SelectedIndex = 4
           End Sub)
        Dim Result As Font = Ui(Function()
                                    Box.Select(2, 1)
                                    Return Box.SelectionFont
                                End Function)
        ' The expected name comes from a new Font, so it is whatever family the system resolves
        ' "Times New Roman" to, fallback included.
        Assert.Equal(New Font("Times New Roman", 8.25).FontFamily.Name, Result.FontFamily.Name)
        Assert.Equal(8.25F, Result.Size)
        Assert.True(Result.Underline)
    End Sub

    <Fact>
    Public Sub CtrlZ_UndoesTypingAndCtrlY_RedoesIt()
        Dim Box As RichTextBox = Form.txtSubject1
        Ui(Sub()
               Box.Focus()
               Box.Text = ""
               ' SelectedText inserts the word as an edit, after Text was emptied.
               Box.SelectedText = "typed"
               PressCtrl(Box, Keys.Z)
           End Sub)
        Assert.Equal("", Ui(Function() Box.Text))
        Ui(Sub() PressCtrl(Box, Keys.Y))
        Assert.Equal("typed", Ui(Function() Box.Text))
    End Sub

    <Fact>
    Public Sub EditMenu_CutsTheSelection()
        Dim Box As RichTextBox = Form.txtSubject2
        Dim Menu As ContextMenuStrip = Ui(Function() Box.ContextMenuStrip)
        Ui(Sub()
               ' A right MouseDown is raised before the menu opens, the same sequence a real right
               ' click gives the box.
               Raise(Box, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
               Box.Text = "cut this"
               Box.Select(0, 4)
               Menu.Show(Box, New Point(5, 5))
           End Sub)
        ' Separators are mapped to "", so index 3 is Cut and index 6 is Delete.
        Assert.Equal({"Undo", "Redo", "", "Cut", "Copy", "Paste", "Delete", "", "Select All"}, Ui(Function() Menu.Items.Cast(Of ToolStripItem)().Select(Function(Item) If(TypeOf Item Is ToolStripSeparator, "", Item.Text)).ToArray()))
        Assert.True(Ui(Function() Menu.Items(3).Enabled))
        Ui(Sub()
               ' Showing the menu from code does not click it, so ItemClicked is raised directly
               ' with the Cut item.
               Raise(Menu, "OnItemClicked", New ToolStripItemClickedEventArgs(Menu.Items(3)))
               Menu.Close()
           End Sub)
        Assert.Equal("this", Ui(Function() Box.Text))
        ' Clipboard calls need an STA thread, which the program's thread is, so the clipboard is
        ' read inside Ui.
        Assert.Equal("cut ", Ui(Function() Clipboard.GetText()))
        ' Delete takes the selection out and keeps the formatting of the rest.
        Ui(Sub()
               ' "this" gets "th" bolded, then Delete removes "is" at indices 2 and 3.
               Box.Select(0, 2)
               PressCtrl(Box, Keys.B)
               Box.Select(2, 2)
               Raise(Menu, "OnItemClicked", New ToolStripItemClickedEventArgs(Menu.Items(6)))
           End Sub)
        Assert.Equal("th", Ui(Function() Box.Text))
        ' Index 1 is the "h", which must keep its bold after the deletion.
        Assert.True(Ui(Function() StyleAt(Box, 1)).HasFlag(FontStyle.Bold))
    End Sub

    <Fact>
    Public Sub Export_WritesThePageAsText()
        ' The export target sits inside the temporary folder, so nothing outside the run is
        ' written.
        Dim Target As String = Ui(Function() Path.Combine(IxviNexPlannerPath, "export.txt"))
        Ui(Sub()
               ClearPage()
               Form.txtDate.Text = "1/2/2026"
               Form.txtSubject3.Text = "History"
               Form.txtSubject3Info.Text = "Essay"
           End Sub)
        ' SaveAs types the path into the dialog's editable combo box and presses its Save button.
        Assert.True(Answering("Save As", Sub() Form.cmdExport.PerformClick(), Sub(Dialog) SaveAs(Dialog, Target)))
        Dim Lines As String() = File.ReadAllLines(Target)
        Assert.Equal("IxviNex Planner: Page 1", Lines(0))
        Assert.Equal("Date: 1/2/2026", Lines(1))
        ' Line index 11 holds the third subject's heading. The subject's text is expected two
        ' lines below it, at index 13.
        Assert.Equal("Subject #3: History", Lines(11))
        Assert.Equal("Essay", Lines(13))
    End Sub

    <Fact>
    Public Sub Hover_GivesTheButtonItsHelpText()
        Ui(Sub() Raise(Form.cmdSave, "OnMouseEnter", EventArgs.Empty))
        ' The tooltip component is a non-public instance field of the form, so it is read through
        ' reflection.
        Dim Tips As ToolTip = GetType(IxviNexPlanner).GetField("ToolTipText", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Form)
        Assert.Equal("Saves the current page.", Ui(Function() Tips.GetToolTip(Form.cmdSave)))
    End Sub

    <Fact>
    Public Sub SettingsTrayBox_WritesTheTraySettingsFileAndUntickingDeletesIt()
        ' A raised Click on the checkbox toggles it, and closing the settings window then writes
        ' or removes the tray settings file.
        Dim TickTrayBox As Action(Of Form) = Sub(Box)
                                                 Dim Settings As frmSettings = Box
                                                 Raise(Settings.chkTray, "OnClick", EventArgs.Empty)
                                                 Settings.btnClose.PerformClick()
                                             End Sub
        Assert.True(Answering("Settings", Sub() Form.btnSettings.PerformClick(), TickTrayBox))
        ' The file's two lines are tray use, then whether the tray message was shown: tray on,
        ' message not yet shown.
        Assert.Equal({"True", "False"}, File.ReadAllLines(TraySettingsPath))
        ' A second pass through the same handler unticks the box, which must delete the file and
        ' turn tray use off.
        Assert.True(Answering("Settings", Sub() Form.btnSettings.PerformClick(), TickTrayBox))
        Assert.False(File.Exists(TraySettingsPath))
        Assert.False(Ui(Function() UsesSystemTray))
    End Sub

    <Fact>
    Public Sub ClosingWithTrayOn_HidesToTrayAndOpenRestores()
        Ui(Sub()
               ' Tray use is switched on with the message not yet shown, so closing should hide
               ' the window and show the message once.
               SaveTraySettings(True, False)
               Form.Close()
           End Sub)
        Assert.False(Ui(Function() Form.Visible))
        Assert.True(Ui(Function() HasShownTrayMsg))
        ' The tray menu's Open handler is called directly; it does not use its sender.
        Ui(Sub() MenuItemOpen(Nothing, EventArgs.Empty))
        Assert.True(Ui(Function() Form.Visible))
        ' A shutdown or logoff is not turned into a hide: it is let through (here held by No).
        Ui(Sub() HasModified = True)
        ' With unsaved changes the shutdown close reaches the save question, and No keeps the
        ' window. This shows the close was not simply hidden to the tray.
        Assert.True(Answering("IxviNex Planner", Sub() Raise(Form, "OnFormClosing", New FormClosingEventArgs(CloseReason.WindowsShutDown, False)), Sub(Box) Click(Box, "No")))
        Assert.True(Ui(Function() Form.Visible))
        ' One window serves the whole run, so tray use is turned off again for the tests that
        ' follow.
        Ui(Sub() SaveTraySettings(False, False))
    End Sub

    <Fact>
    Public Sub ExitWithUnsavedChanges_AsksAndNoStays()
        Ui(Sub() HasModified = True)
        ' Exit with unsaved changes asks first; answering No must leave the window open and
        ' undisposed.
        Assert.True(Answering("IxviNex Planner", Sub() Form.cmdExit.PerformClick(), Sub(Box) Click(Box, "No")))
        Assert.True(Ui(Function() Form.Visible AndAlso Not Form.IsDisposed))
    End Sub

    <Fact>
    Public Sub HelpIcon_HighlightsAndOpensTheAboutBox()
        Ui(Sub() Raise(Form.lblInfo, "OnMouseEnter", EventArgs.Empty))
        ' The image's top-left pixel is taken as a sample to tell the hover image from the normal
        ' one.
        Dim Highlighted As Color = Ui(Function() CType(Form.lblInfo.Image, Bitmap).GetPixel(0, 0))
        Ui(Sub() Raise(Form.lblInfo, "OnMouseLeave", EventArgs.Empty))
        Assert.NotEqual(Highlighted, Ui(Function() CType(Form.lblInfo.Image, Bitmap).GetPixel(0, 0)))
        ' Version is filled inside the answer, while the About box is still open, and checked
        ' after it closes.
        Dim Version As String = Nothing
        Assert.True(Answering("About IxviNex Planner", Sub() Raise(Form.lblInfo, "OnClick", EventArgs.Empty),
                              Sub(Box)
                                  Dim About As frmInfo = Box
                                  Version = About.lblVersionNum.Text
                                  About.btnClose.PerformClick()
                              End Sub))
        ' The About box's version label is expected to read exactly this text.
        Assert.Equal("1.1 - Trial", Version)
    End Sub
End Class
