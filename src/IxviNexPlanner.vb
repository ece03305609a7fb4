' Runs the main planner window: eleven rich text boxes (a date box and five subject/info pairs) on
' a numbered page, with toolbar buttons, shortcuts, colour and font lists, a shared context menu,
' a date calendar, export to a file and close handling. The formatting routines apply a style one
' character at a time, which leaves many undo steps per action. Before each such action AddToQueue
' records the selection length in a 100-slot ring for that box, and UndoText and RedoText replay
' that many steps as one. PreserveFormatting copies the caret's font state back into the toolbar
' after clicks, arrow keys, undo and redo. The shared Textbox field, set on focus, tells the
' toolbar and menu which box to act on.
Imports System.IO

Public Class IxviNexPlanner
    ''' <summary>
    ''' Colour the toggle buttons start with, restored when a style is off at the caret.
    ''' </summary>
    Private BtnDefaultColor As Color = DefaultForeColor
    ''' <summary>
    ''' Set when the colour list is clicked and cleared by PreserveFormatting, so only a colour
    ''' picked after a click sends focus back to the text box.
    ''' </summary>
    Private ColorMouseClick As Boolean = False
    ''' <summary>
    ''' Set when the font list is clicked and cleared by PreserveFormatting;
    ''' cmbFont_SelectedIndexChanged changes fonts only while it is True, so refreshing the list by
    ''' code does not restyle the text.
    ''' </summary>
    Private FontMouseClick As Boolean = False
    ''' <summary>
    ''' One undo ring per text box, indexed 0 to 10 by GetTextBoxNumber; each Length array is sized
    ''' to 100 slots in the Load handler.
    ''' </summary>
    Private FormatLengths(10) As TextBoxFormats
    ''' <summary>
    ''' Caret position of the box that last lost focus, used to put the caret back after a toolbar
    ''' button or list takes focus.
    ''' </summary>
    Private CharPosition As Integer
    ''' <summary>
    ''' One tooltip component shared by all toolbar controls; MouseHovers fills in each control's
    ''' text the first time the mouse enters it.
    ''' </summary>
    Private ToolTipText As New ToolTip
    ''' <summary>
    ''' Single context menu shared by all eleven text boxes; its item order fixes the indexes used
    ''' in MenuItem_Open.
    ''' </summary>
    Private TextBoxMenu As New ContextMenuStrip
    ''' <summary>
    ''' Ring of group sizes: Length(k) is how many single undo steps the k-th formatting action
    ''' made, and CurrentPos is the slot the next action will use.
    ''' </summary>
    Private Structure TextBoxFormats
        Dim Length() As Integer
        ''' <summary>
        ''' Byte, so the code wraps it between 99 and 0 explicitly instead of letting it go below 0.
        ''' </summary>
        Dim CurrentPos As Byte
    End Structure

    ''' <summary>
    ''' Maps a box to its FormatLengths slot: 0 for the date box, 1 to 5 for the subject titles, 6
    ''' to 10 for their info boxes. Every box whose handlers call it is one of these eleven.
    ''' </summary>
    Public Function GetTextBoxNumber(ByVal TxtBox As RichTextBox)
        If TxtBox Is txtDate Then
            Return 0
        ElseIf TxtBox Is txtSubject1 Then
            Return 1
        ElseIf TxtBox Is txtSubject2 Then
            Return 2
        ElseIf TxtBox Is txtSubject3 Then
            Return 3
        ElseIf TxtBox Is txtSubject4 Then
            Return 4
        ElseIf TxtBox Is txtSubject5 Then
            Return 5
        ElseIf TxtBox Is txtSubject1Info Then
            Return 6
        ElseIf TxtBox Is txtSubject2Info Then
            Return 7
        ElseIf TxtBox Is txtSubject3Info Then
            Return 8
        ElseIf TxtBox Is txtSubject4Info Then
            Return 9
        ElseIf TxtBox Is txtSubject5Info Then
            Return 10
        Else
            ' Any other control gets 11.
            Return 11
        End If
    End Function

    ''' <summary>
    ''' Startup order: make sure the storage folder and its Data subfolder exist, moving an older
    ''' Data folder over if one is found, then load page 1, apply tray settings, attach the context
    ''' menu and size the undo rings.
    ''' </summary>
    Private Sub IxviNexPlanner_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not Directory.Exists(IxviNexPlannerPath) Then
            Directory.CreateDirectory(IxviNexPlannerPath)
        End If
        If Not Directory.Exists(IxviNexPlannerPath & "\Data") Then
            ' Only when the new Data folder is missing: the old folder is moved across, and then
            ' its whole parent folder is deleted recursively.
            If Directory.Exists("C:\Program Files\IxviNex Planner\Data") Then
                Directory.Move("C:\Program Files\IxviNex Planner\Data", IxviNexPlannerPath & "\Data")
                Directory.Delete("C:\Program Files\IxviNex Planner", True)
            End If
        End If
        ' Covers a first run with no older data to move.
        If Not Directory.Exists(IxviNexPlannerPath & "\Data") Then
            Directory.CreateDirectory(IxviNexPlannerPath & "\Data")
        End If
        PageNumber = 1
        LoadPage()
        LoadTraySettings()
        SetContextMenuStrip()

        ' Gives each of the 11 rings 100 slots (indexes 0 to 99), which is the range the wrap
        ' checks at 99 rely on.
        For i = 0 To 10
            ReDim FormatLengths(i).Length(99)
        Next
    End Sub

    ''' <summary>
    ''' The Exit button asks for confirmation only when HasModified is set; a No answer leaves the
    ''' program running.
    ''' </summary>
    Private Sub CloseProgram() Handles cmdExit.Click
        Dim Response As MsgBoxResult
        Dim Confirmation As String = "Are you sure you want to exit? Any unsaved changes will be discarded."

        If HasModified Then
            Response = MsgBox(Confirmation, MsgBoxStyle.YesNo, "IxviNex Planner")
            If Response = MsgBoxResult.Yes Then EndProgram()

        Else
            EndProgram()

        End If
    End Sub

    Private Sub Form_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' With the tray option on, a close by the user only hides to the tray and cancels the close.
        ' Leaving the program must go through EndProgram.
        If UsesSystemTray AndAlso e.CloseReason = CloseReason.UserClosing Then
            MinimizeToTray()
            e.Cancel = True

        ElseIf HasModified Then
            ' Closes that are not hidden to the tray still ask about unsaved changes, and a No
            ' cancels the close.
            Dim Response As MsgBoxResult = MsgBox("Are you sure you want to exit? Any unsaved changes will be discarded.", MsgBoxStyle.YesNo, "IxviNex Planner")
            If Response = MsgBoxResult.Yes Then
                EndProgram()
            Else
                e.Cancel = True
            End If

        Else
            EndProgram()

        End If
    End Sub

    ''' <summary>
    ''' Saves the current page through SavePage and then confirms with a message box.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        SavePage()
        MsgBox("Page Saved!", , "IxviNex Planner")
    End Sub

    ''' <summary>
    ''' The calendar stays open while focus moves between the date box and the calendar, and hides
    ''' once focus goes anywhere else.
    ''' </summary>
    Private Sub txtDate_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDate.LostFocus
        If Not calDate.Focused Then
            calDate.Hide()
        End If
    End Sub
    Private Sub calDate_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles calDate.LostFocus
        If Not txtDate.Focused Then
            calDate.Hide()
        End If
    End Sub
    ''' <summary>
    ''' Writes the picked date into the date box as text; CheckTextChanged then syncs the calendar
    ''' back and marks the page changed.
    ''' </summary>
    Private Sub calDate_DateSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles calDate.DateSelected
        If Not txtDate.Focused Then
            txtDate.Text = calDate.SelectionRange.Start
        End If
    End Sub
    ''' <summary>
    ''' Clicks on the form background or the task group close the calendar.
    ''' </summary>
    Private Sub HideCalendar(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseClick, grpStuffToDo.MouseClick
        calDate.Hide()
    End Sub

    ''' <summary>
    ''' Records the last focused box in the shared Textbox field, which the toolbar buttons, the
    ''' colour and font lists and the context menu all act on.
    ''' </summary>
    Private Sub WhoIsFocused(ByVal sender As Object, ByVal e As EventArgs) Handles txtDate.GotFocus, txtSubject1.GotFocus, txtSubject2.GotFocus, txtSubject3.GotFocus, txtSubject4.GotFocus, txtSubject5.GotFocus, txtSubject1Info.GotFocus, txtSubject2Info.GotFocus, txtSubject3Info.GotFocus, txtSubject4Info.GotFocus, txtSubject5Info.GotFocus
        Textbox = sender
    End Sub

    ''' <summary>
    ''' Saves the caret before a toolbar control takes focus, so the formatting routines can put it
    ''' back later.
    ''' </summary>
    Private Sub SaveCharPosition(ByVal sender As Object, ByVal e As EventArgs) Handles txtDate.LostFocus, txtSubject1.LostFocus, txtSubject2.LostFocus, txtSubject3.LostFocus, txtSubject4.LostFocus, txtSubject5.LostFocus, txtSubject1Info.LostFocus, txtSubject2Info.LostFocus, txtSubject3Info.LostFocus, txtSubject4Info.LostFocus, txtSubject5Info.LostFocus
        Dim TextBox As RichTextBox = sender
        CharPosition = TextBox.SelectionStart
    End Sub

    ''' <summary>
    ''' Toggles bold. With a selection, the first character decides: if it is not bold, every
    ''' selected character becomes bold; otherwise every one loses bold. For example, a selection
    ''' whose first character is bold and whose second is not ends with both plain. With no
    ''' selection, only the typing font at the caret is toggled.
    ''' </summary>
    Private Sub BoldText(ByVal TxtBox As RichTextBox, Optional ByVal KeyboardShortcut As Boolean = False)
        Dim CurrentPos As Integer = TxtBox.SelectionStart
        Dim EndPos As Integer = CurrentPos + TxtBox.SelectionLength
        Dim BoldAdded As Boolean = False
        ' Records the selection length before the per-character changes, so one Ctrl+Z can undo
        ' all of them.
        AddToQueue(TxtBox)
        If Not TxtBox.SelectedText = vbNullString Then
            ' One character at a time, because SelectionFont over a span with mixed fonts gives no
            ' single font; this way each character keeps its own family, size and other styles.
            For i = CurrentPos To EndPos - 1
                TxtBox.SelectionStart = i
                TxtBox.SelectionLength = 1
                If i = CurrentPos Then If Not TxtBox.SelectionFont.Bold Then BoldAdded = True
                If BoldAdded Then
                    TxtBox.SelectionFont = New Font(TxtBox.SelectionFont, TxtBox.SelectionFont.Style Or FontStyle.Bold)
                Else
                    TxtBox.SelectionFont = New Font(TxtBox.SelectionFont, TxtBox.SelectionFont.Style And Not FontStyle.Bold)
                End If
            Next
        Else
            ' No selection: toggle the font that the next typed text will use.
            If Not TxtBox.SelectionFont.Bold Then
                TxtBox.SelectionFont = New Font(TxtBox.SelectionFont, TxtBox.SelectionFont.Style Or FontStyle.Bold)
                BoldAdded = True
            Else : TxtBox.SelectionFont = New Font(TxtBox.SelectionFont, TxtBox.SelectionFont.Style And Not FontStyle.Bold)
            End If
        End If
        ' Blue marks the style as on for the toolbar.
        If BoldAdded Then cmdBold.ForeColor = Color.Blue Else cmdBold.ForeColor = BtnDefaultColor
        ' Restores the original selection, which the loop narrowed to one character.
        TxtBox.SelectionStart = CurrentPos
        TxtBox.SelectionLength = EndPos - CurrentPos
        ' Called from a button, focus returns to the box and the caret goes back to the
        ' CharPosition saved when the box lost focus; shortcuts keep focus, so they skip this.
        If Not KeyboardShortcut Then
            TxtBox.Focus()
            TxtBox.SelectionStart = CharPosition
        End If
        HasModified = True
    End Sub

    ''' <summary>
    ''' Same toggle as BoldText for italics: the first selected character decides add or remove,
    ''' characters change one by one, and the length is queued for grouped undo.
    ''' </summary>
    Private Sub ItalicizeText(ByVal TxtBox As RichTextBox, Optional ByVal KeyboardShortcut As Boolean = False)
        Dim CurrentPos As Integer = TxtBox.SelectionStart
        Dim EndPos As Integer = CurrentPos + TxtBox.SelectionLength
        Dim ItalicAdded As Boolean = False
        AddToQueue(TxtBox)
        If Not TxtBox.SelectedText = vbNullString Then
            For i = CurrentPos To EndPos - 1
                TxtBox.SelectionStart = i
                TxtBox.SelectionLength = 1
                If i = CurrentPos Then If Not TxtBox.SelectionFont.Italic Then ItalicAdded = True
                If ItalicAdded Then
                    TxtBox.SelectionFont = New Font(TxtBox.SelectionFont, TxtBox.SelectionFont.Style Or FontStyle.Italic)
                Else
                    TxtBox.SelectionFont = New Font(TxtBox.SelectionFont, TxtBox.SelectionFont.Style And Not FontStyle.Italic)
                End If
            Next
        Else
            If Not TxtBox.SelectionFont.Italic Then
                TxtBox.SelectionFont = New Font(TxtBox.SelectionFont, TxtBox.SelectionFont.Style Or FontStyle.Italic)
                ItalicAdded = True
            Else : TxtBox.SelectionFont = New Font(TxtBox.SelectionFont, TxtBox.SelectionFont.Style And Not FontStyle.Italic)
            End If
        End If
        If ItalicAdded Then cmdItalics.ForeColor = Color.Blue Else cmdItalics.ForeColor = BtnDefaultColor
        TxtBox.SelectionStart = CurrentPos
        TxtBox.SelectionLength = EndPos - CurrentPos
        If Not KeyboardShortcut Then
            TxtBox.Focus()
            TxtBox.SelectionStart = CharPosition
        End If
        HasModified = True
    End Sub

    ''' <summary>
    ''' Same toggle as BoldText for underline, decided by the first selected character and queued
    ''' for grouped undo.
    ''' </summary>
    Private Sub UnderlineText(ByVal TxtBox As RichTextBox, Optional ByVal KeyboardShortcut As Boolean = False)
        Dim CurrentPos As Integer = TxtBox.SelectionStart
        Dim EndPos As Integer = CurrentPos + TxtBox.SelectionLength
        Dim UnderlineAdded As Boolean = False
        AddToQueue(TxtBox)
        If Not TxtBox.SelectedText = vbNullString Then
            For i = CurrentPos To EndPos - 1
                TxtBox.SelectionStart = i
                TxtBox.SelectionLength = 1
                If i = CurrentPos Then If Not TxtBox.SelectionFont.Underline Then UnderlineAdded = True
                If UnderlineAdded Then
                    TxtBox.SelectionFont = New Font(TxtBox.SelectionFont, TxtBox.SelectionFont.Style Or FontStyle.Underline)
                Else
                    TxtBox.SelectionFont = New Font(TxtBox.SelectionFont, TxtBox.SelectionFont.Style And Not FontStyle.Underline)
                End If
            Next
        Else
            If Not TxtBox.SelectionFont.Underline Then
                TxtBox.SelectionFont = New Font(TxtBox.SelectionFont, TxtBox.SelectionFont.Style Or FontStyle.Underline)
                UnderlineAdded = True
            Else : TxtBox.SelectionFont = New Font(TxtBox.SelectionFont, TxtBox.SelectionFont.Style And Not FontStyle.Underline)
            End If
        End If
        If UnderlineAdded Then cmdUnderline.ForeColor = Color.Blue Else cmdUnderline.ForeColor = BtnDefaultColor
        TxtBox.SelectionStart = CurrentPos
        TxtBox.SelectionLength = EndPos - CurrentPos
        If Not KeyboardShortcut Then
            TxtBox.Focus()
            TxtBox.SelectionStart = CharPosition
        End If
        HasModified = True
    End Sub

    ''' <summary>
    ''' Same toggle as BoldText for strikeout, decided by the first selected character and queued
    ''' for grouped undo.
    ''' </summary>
    Private Sub StrikeoutText(ByVal TxtBox As RichTextBox, Optional ByVal KeyboardShortcut As Boolean = False)
        Dim CurrentPos As Integer = TxtBox.SelectionStart
        Dim EndPos As Integer = CurrentPos + TxtBox.SelectionLength
        Dim StrikeoutAdded As Boolean = False
        AddToQueue(TxtBox)
        If Not TxtBox.SelectedText = vbNullString Then
            For i = CurrentPos To EndPos - 1
                TxtBox.SelectionStart = i
                TxtBox.SelectionLength = 1
                If i = CurrentPos Then If Not TxtBox.SelectionFont.Strikeout Then StrikeoutAdded = True
                If StrikeoutAdded Then
                    TxtBox.SelectionFont = New Font(TxtBox.SelectionFont, TxtBox.SelectionFont.Style Or FontStyle.Strikeout)
                Else
                    TxtBox.SelectionFont = New Font(TxtBox.SelectionFont, TxtBox.SelectionFont.Style And Not FontStyle.Strikeout)
                End If
            Next
        Else
            If Not TxtBox.SelectionFont.Strikeout Then
                TxtBox.SelectionFont = New Font(TxtBox.SelectionFont, TxtBox.SelectionFont.Style Or FontStyle.Strikeout)
                StrikeoutAdded = True
            Else : TxtBox.SelectionFont = New Font(TxtBox.SelectionFont, TxtBox.SelectionFont.Style And Not FontStyle.Strikeout)
            End If
        End If
        If StrikeoutAdded Then cmdStrikeout.ForeColor = Color.Blue Else cmdStrikeout.ForeColor = BtnDefaultColor
        TxtBox.SelectionStart = CurrentPos
        TxtBox.SelectionLength = EndPos - CurrentPos
        If Not KeyboardShortcut Then
            TxtBox.Focus()
            TxtBox.SelectionStart = CharPosition
        End If
        HasModified = True
    End Sub

    ''' <summary>
    ''' Toolbar buttons act on the last focused box and do nothing before any box has had focus.
    ''' </summary>
    Private Sub cmdBold_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBold.Click
        If Textbox IsNot Nothing Then
            BoldText(Textbox)
        End If
    End Sub

    Private Sub cmdItalics_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdItalics.Click
        If Textbox IsNot Nothing Then
            ItalicizeText(Textbox)
        End If
    End Sub

    Private Sub cmdUnderline_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdUnderline.Click
        If Textbox IsNot Nothing Then
            UnderlineText(Textbox)
        End If
    End Sub

    Private Sub cmdStrikeout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdStrikeout.Click
        If Textbox IsNot Nothing Then
            StrikeoutText(Textbox)
        End If
    End Sub

    ''' <summary>
    ''' Writes the page as plain text from each box's Text property, so every style is dropped
    ''' whatever extension is chosen. The layout is a header with the page number, the date, then
    ''' for each of the five subjects a title line and its info text, with blank lines between.
    ''' </summary>
    Private Sub cmdExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExport.Click
        Dim SaveDialog As New SaveFileDialog
        SaveDialog.Filter = "Rich Text Format|*.rtf|Plain Text|*.txt"
        SaveDialog.FilterIndex = 0
        SaveDialog.RestoreDirectory = True

        If SaveDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Dim fs As System.IO.Stream = SaveDialog.OpenFile()
            ' Disposing the writer also closes the stream from OpenFile.
            Using sw As New StreamWriter(fs)
                sw.WriteLine("IxviNex Planner: Page " & PageNumber)
                sw.WriteLine("Date: " & txtDate.Text)
                sw.WriteLine(vbNullString)
                sw.WriteLine("Subject #1: " & txtSubject1.Text)
                sw.WriteLine(vbNullString)
                sw.WriteLine(txtSubject1Info.Text)
                sw.WriteLine(vbNullString)
                sw.WriteLine("Subject #2: " & txtSubject2.Text)
                sw.WriteLine(vbNullString)
                sw.WriteLine(txtSubject2Info.Text)
                sw.WriteLine(vbNullString)
                sw.WriteLine("Subject #3: " & txtSubject3.Text)
                sw.WriteLine(vbNullString)
                sw.WriteLine(txtSubject3Info.Text)
                sw.WriteLine(vbNullString)
                sw.WriteLine("Subject #4: " & txtSubject4.Text)
                sw.WriteLine(vbNullString)
                sw.WriteLine(txtSubject4Info.Text)
                sw.WriteLine(vbNullString)
                sw.WriteLine("Subject #5: " & txtSubject5.Text)
                sw.WriteLine(vbNullString)
                sw.WriteLine(txtSubject5Info.Text)
                sw.Close()
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Shortcut keys for every box. Modifiers must equal Control exactly, so Ctrl+Shift+B, for
    ''' example, is not matched. SuppressKeyPress stops the box from also handling the key itself.
    ''' </summary>
    Private Sub CheckKeyDowns(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDate.KeyDown, txtSubject1.KeyDown, txtSubject2.KeyDown, txtSubject3.KeyDown, txtSubject4.KeyDown, txtSubject5.KeyDown, txtSubject1Info.KeyDown, txtSubject2Info.KeyDown, txtSubject3Info.KeyDown, txtSubject4Info.KeyDown, txtSubject5Info.KeyDown
        Dim TextBox As RichTextBox = sender
        ' Arrow keys refresh the toolbar state from the font at the selection.
        If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then
            PreserveFormatting(TextBox)
        ElseIf e.KeyCode = Keys.B AndAlso e.Modifiers = Keys.Control Then
            BoldText(TextBox, True)
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = Keys.I AndAlso e.Modifiers = Keys.Control Then
            ItalicizeText(TextBox, True)
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = Keys.U AndAlso e.Modifiers = Keys.Control Then
            UnderlineText(TextBox, True)
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            StrikeoutText(TextBox, True)
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = Keys.Z AndAlso e.Modifiers = Keys.Control Then
            UndoText(TextBox)
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = Keys.Y AndAlso e.Modifiers = Keys.Control Then
            RedoText(TextBox)
            e.SuppressKeyPress = True
        End If
    End Sub

    ''' <summary>
    ''' Any text change in any box marks the page modified.
    ''' </summary>
    Private Sub CheckTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDate.TextChanged, txtSubject1.TextChanged, txtSubject2.TextChanged, txtSubject3.TextChanged, txtSubject4.TextChanged, txtSubject5.TextChanged, txtSubject1Info.TextChanged, txtSubject2Info.TextChanged, txtSubject3Info.TextChanged, txtSubject4Info.TextChanged, txtSubject5Info.TextChanged
        If sender Is txtDate Then
            Try
                ' Keeps the calendar in step with typed dates; text that will not convert to a
                ' date is ignored by the empty Catch.
                calDate.SelectionStart = txtDate.Text
            Catch
            End Try
        End If
        HasModified = True
    End Sub

    ''' <summary>
    ''' Left click refreshes the toolbar and, on the date box, opens the calendar. Right click
    ''' focuses the box first, so the shared Textbox field points at it before the context menu
    ''' acts.
    ''' </summary>
    Private Sub CheckMouseDowns(ByVal sender As Object, ByVal e As MouseEventArgs) Handles txtDate.MouseDown, txtSubject1.MouseDown, txtSubject2.MouseDown, txtSubject3.MouseDown, txtSubject4.MouseDown, txtSubject5.MouseDown, txtSubject1Info.MouseDown, txtSubject2Info.MouseDown, txtSubject3Info.MouseDown, txtSubject4Info.MouseDown, txtSubject5Info.MouseDown
        Dim TextBox As RichTextBox = sender
        If e.Button = Windows.Forms.MouseButtons.Left Then
            PreserveFormatting(TextBox)
            If TextBox Is txtDate Then
                ' Future dates cannot be picked. An empty box opens on today; otherwise the box's
                ' date is used if it converts.
                calDate.MaxDate = Today
                If txtDate.Text = vbNullString Then
                    calDate.SelectionStart = Today
                Else
                    Try
                        calDate.SelectionStart = txtDate.Text
                    Catch
                    End Try
                End If
                calDate.Show()
            End If
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            TextBox.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Opens a clicked link with the shell's default handler; any failure is ignored.
    ''' </summary>
    Private Sub LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) Handles txtSubject1.LinkClicked, txtSubject2.LinkClicked, txtSubject3.LinkClicked, txtSubject4.LinkClicked, txtSubject5.LinkClicked, txtSubject1Info.LinkClicked, txtSubject2Info.LinkClicked, txtSubject3Info.LinkClicked, txtSubject4Info.LinkClicked, txtSubject5Info.LinkClicked
        Try : System.Diagnostics.Process.Start(e.LinkText) : Catch : End Try
    End Sub

    ''' <summary>
    ''' Builds the shared menu once and attaches the same instance to all eleven boxes. Positions: 0
    ''' Undo, 1 Redo, 3 Cut, 4 Copy, 5 Paste, 6 Delete, 8 Select All; a "-" entry becomes a
    ''' separator at 2 and 7.
    ''' </summary>
    Private Sub SetContextMenuStrip()
        AddHandler TextBoxMenu.ItemClicked, AddressOf MenuItem_Click
        AddHandler TextBoxMenu.Opening, AddressOf MenuItem_Open
        TextBoxMenu.Items.Add("Undo")
        TextBoxMenu.Items.Add("Redo")
        TextBoxMenu.Items.Add("-")
        TextBoxMenu.Items.Add("Cut")
        TextBoxMenu.Items.Add("Copy")
        TextBoxMenu.Items.Add("Paste")
        TextBoxMenu.Items.Add("Delete")
        TextBoxMenu.Items.Add("-")
        TextBoxMenu.Items.Add("Select All")
        ' Because the menu is shared, its handlers act on the Textbox field rather than on the
        ' menu's source control.
        txtDate.ContextMenuStrip = TextBoxMenu
        txtSubject1.ContextMenuStrip = TextBoxMenu
        txtSubject2.ContextMenuStrip = TextBoxMenu
        txtSubject3.ContextMenuStrip = TextBoxMenu
        txtSubject4.ContextMenuStrip = TextBoxMenu
        txtSubject5.ContextMenuStrip = TextBoxMenu
        txtSubject1Info.ContextMenuStrip = TextBoxMenu
        txtSubject2Info.ContextMenuStrip = TextBoxMenu
        txtSubject3Info.ContextMenuStrip = TextBoxMenu
        txtSubject4Info.ContextMenuStrip = TextBoxMenu
        txtSubject5Info.ContextMenuStrip = TextBoxMenu
    End Sub

    ''' <summary>
    ''' Picks the action by the item's text, so these strings must match those added in
    ''' SetContextMenuStrip.
    ''' </summary>
    Private Sub MenuItem_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs)
        Dim Item As String = e.ClickedItem.ToString
        If Item = "Undo" Then
            ' Undo and Redo go through the grouped routines, the same as the keyboard shortcuts.
            UndoText(Textbox)
        ElseIf Item = "Redo" Then
            RedoText(Textbox)
        ElseIf Item = "Cut" Then
            Textbox.Cut()
            HasModified = True
        ElseIf Item = "Copy" Then
            Textbox.Copy()
        ElseIf Item = "Paste" Then
            Textbox.Paste()
        ElseIf Item = "Delete" Then
            ' Delete replaces the selection with an empty string.
            Textbox.SelectedText = vbNullString
            HasModified = True
        ElseIf Item = "Select All" Then
            Textbox.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' Runs each time the menu opens and enables items by position to match the current box.
    ''' </summary>
    Private Sub MenuItem_Open(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        TextBoxMenu.Items.Item(0).Enabled = Textbox.CanUndo
        TextBoxMenu.Items.Item(1).Enabled = Textbox.CanRedo
        ' Paste is enabled only when the clipboard holds text.
        TextBoxMenu.Items.Item(5).Enabled = Clipboard.ContainsText
        ' Cut, Copy and Delete need at least one selected character.
        If Textbox.SelectionLength < 1 Then
            TextBoxMenu.Items.Item(3).Enabled = False
            TextBoxMenu.Items.Item(4).Enabled = False
            TextBoxMenu.Items.Item(6).Enabled = False
        Else
            TextBoxMenu.Items.Item(3).Enabled = True
            TextBoxMenu.Items.Item(4).Enabled = True
            TextBoxMenu.Items.Item(6).Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Copies the font at the caret or selection into the toolbar: button colours, colour list,
    ''' swatch and font list. A selection spanning several fonts gives no SelectionFont, so the
    ''' reads throw and the Catch shows every control cleared.
    ''' </summary>
    Private Sub PreserveFormatting(ByVal TextBox As RichTextBox)
        Try
            If TextBox.SelectionFont.Bold Then
                cmdBold.ForeColor = Color.Blue
            Else
                cmdBold.ForeColor = BtnDefaultColor
            End If

            If TextBox.SelectionFont.Italic Then
                cmdItalics.ForeColor = Color.Blue
            Else
                cmdItalics.ForeColor = BtnDefaultColor
            End If

            If TextBox.SelectionFont.Underline Then
                cmdUnderline.ForeColor = Color.Blue
            Else
                cmdUnderline.ForeColor = BtnDefaultColor
            End If

            If TextBox.SelectionFont.Strikeout Then
                cmdStrikeout.ForeColor = Color.Blue
            Else
                cmdStrikeout.ForeColor = BtnDefaultColor
            End If

            ' The click flags are cleared before the lists change, so the change events this
            ' triggers count as refreshes, not user picks.
            ColorMouseClick = False
            cmbColors.SelectedIndex = DetermineIndex(TextBox.SelectionColor)
            lblColor.BackColor = TextBox.SelectionColor

            FontMouseClick = False
            cmbFont.SelectedIndex = DetermineFontIndex(TextBox.SelectionFont.FontFamily)
            ' Shows the real family name even when it is outside the list and the index fell back
            ' to 0.
            cmbFont.Text = TextBox.SelectionFont.FontFamily.Name
        Catch
            ' Mixed-font selection: no button is lit, and both lists are emptied. The empty Text
            ' makes the lists' change handlers exit early.
            cmdBold.ForeColor = BtnDefaultColor
            cmdItalics.ForeColor = BtnDefaultColor
            cmdUnderline.ForeColor = BtnDefaultColor
            cmdStrikeout.ForeColor = BtnDefaultColor
            ColorMouseClick = False
            cmbColors.SelectedIndex = -1
            cmbColors.Text = vbNullString
            FontMouseClick = False
            cmbFont.SelectedIndex = -1
            cmbFont.Text = vbNullString
        End Try
    End Sub

    ''' <summary>
    ''' Maps a colour-list index to its colour; the order must match the list's items.
    ''' </summary>
    Private Function DetermineColor(ByVal ColorIndex As Integer) As Color
        Select Case ColorIndex
            Case 0
                Return Color.Black
            Case 1
                Return Color.Blue
            Case 2
                Return Color.Red
            Case 3
                Return Color.Green
            Case 4
                Return Color.Orange
            Case 5
                Return Color.Yellow
            Case 6
                Return Color.Pink
            Case 7
                Return Color.Purple
            Case 8
                Return Color.Brown
            Case 9
                Return Color.Gray
            ' Any other index, including -1 from a cleared list, gives Black.
            Case Else
                Return Color.Black
        End Select
    End Function

    Private Function DetermineIndex(ByVal Color As Color) As Integer
        ' Inverse of DetermineColor, by ARGB value, since the box gives unnamed colours. A colour
        ' outside the list shows as Black (index 0).
        Select Case Color.ToArgb
            Case Color.Black.ToArgb
                Return 0
            Case Color.Blue.ToArgb
                Return 1
            Case Color.Red.ToArgb
                Return 2
            Case Color.Green.ToArgb
                Return 3
            Case Color.Orange.ToArgb
                Return 4
            Case Color.Yellow.ToArgb
                Return 5
            Case Color.Pink.ToArgb
                Return 6
            Case Color.Purple.ToArgb
                Return 7
            Case Color.Brown.ToArgb
                Return 8
            Case Color.Gray.ToArgb
                Return 9
            Case Else
                Return 0
        End Select
    End Function

    ''' <summary>
    ''' Maps a family name to its font-list index; unknown names give 0, and PreserveFormatting then
    ''' shows the real name as the list's text.
    ''' </summary>
    Private Function DetermineFontIndex(ByVal FontFam As FontFamily) As Integer
        Select Case FontFam.Name
            Case "Arial"
                Return 0
            Case "Calibri"
                Return 1
            Case "Comic Sans MS"
                Return 2
            Case "Tahoma"
                Return 3
            Case "Times New Roman"
                Return 4
            Case "Verdana"
                Return 5
            Case Else
                Return 0
        End Select
    End Function

    ''' <summary>
    ''' Undoes one user action. When the pending undo is named "Unknown", the ring slot before
    ''' CurrentPos says how many single undos to run. For example, bolding 5 characters stored 5 in
    ''' slot 0 and moved CurrentPos to 1; Ctrl+Z moves it back to 0, calls Undo 5 times and sets a
    ''' selection length of 5.
    ''' </summary>
    Private Sub UndoText(ByVal TxtBox As RichTextBox)
        If TxtBox.CanUndo Then
            Dim TextBoxNum As Integer = GetTextBoxNumber(TxtBox)
            If TxtBox.UndoActionName = "Unknown" Then
                With FormatLengths(TextBoxNum)
                    ' Steps back around the ring; from 0 it wraps to 99 instead of going below
                    ' zero.
                    If .CurrentPos = 0 Then .CurrentPos = 99 Else .CurrentPos -= 1
                    For i = 1 To .Length(.CurrentPos)
                        TxtBox.Undo()
                    Next
                    TxtBox.SelectionLength = .Length(.CurrentPos)
                End With
            Else
                ' Other undo kinds, such as typing, are single steps.
                TxtBox.Undo()
            End If
            PreserveFormatting(TxtBox)
            HasModified = True
        End If
    End Sub

    ''' <summary>
    ''' Replays a group that UndoText reversed: the slot at CurrentPos gives the step count, and the
    ''' pointer moves forward afterwards, so undo and redo walk the same ring.
    ''' </summary>
    Private Sub RedoText(ByVal TxtBox As RichTextBox)
        If TxtBox.CanRedo Then
            Dim TextBoxNum As Integer = GetTextBoxNumber(TxtBox)
            If TxtBox.RedoActionName = "Unknown" Then
                With FormatLengths(TextBoxNum)
                    For i = 1 To .Length(.CurrentPos)
                        TxtBox.Redo()
                    Next
                    ' Reselects the whole group. If the last redo leaves SelectionStart at 14 for
                    ' a group of 5, the start becomes 10 and a length of 5 covers 10 through 14.
                    TxtBox.SelectionStart = TxtBox.SelectionStart - (.Length(.CurrentPos) - 1)
                    TxtBox.SelectionLength = .Length(.CurrentPos)
                    ' Advances with the same 99-to-0 wrap as AddToQueue.
                    If .CurrentPos = 99 Then .CurrentPos = 0 Else .CurrentPos += 1
                End With
            Else
                TxtBox.Redo()
            End If
            PreserveFormatting(TxtBox)
            HasModified = True
        End If
    End Sub

    ''' <summary>
    ''' Stores the selection length in the box's ring and advances CurrentPos. From slot 99 it wraps
    ''' to 0, so only the last 100 groups are kept.
    ''' </summary>
    Private Sub AddToQueue(ByVal TxtBox As RichTextBox)
        ' A caret-only change is a single step, so nothing is recorded.
        If TxtBox.SelectionLength < 1 Then Exit Sub
        With FormatLengths(GetTextBoxNumber(TxtBox))
            .Length(.CurrentPos) = TxtBox.SelectionLength
            If .CurrentPos = 99 Then .CurrentPos = 0 Else .CurrentPos += 1
        End With
    End Sub

    ''' <summary>
    ''' Sets each control's tooltip lazily on its first mouse entry; the shortcut text matches the
    ''' keys handled in CheckKeyDowns.
    ''' </summary>
    Private Sub MouseHovers(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.MouseEnter, cmdBold.MouseEnter, cmdItalics.MouseEnter, cmdUnderline.MouseEnter, cmdStrikeout.MouseEnter, cmdNext.MouseEnter, cmdPrevious.MouseEnter, cmbFont.MouseEnter, cmbColors.MouseEnter, cmdSave.MouseEnter, cmdSearch.MouseEnter, cmdExport.MouseEnter, cmdExit.MouseEnter, btnImportSubjects.MouseEnter, btnSettings.MouseEnter
        ' A control that already has a tooltip is skipped.
        If ToolTipText.GetToolTip(sender).Length > 1 Then Exit Sub
        Dim TipText As String = Nothing
        Dim CtrlB As String = "Ctrl + B"
        Dim CtrlI As String = "Ctrl + I"
        Dim CtrlU As String = "Ctrl + U"
        Dim CtrlS As String = "Ctrl + S"
        If sender Is cmdClear Then
            TipText = "Clears the page contents without saving."
        ElseIf sender Is cmdBold Then
            TipText = "Bolds the selected text (" & CtrlB & ")."
        ElseIf sender Is cmdItalics Then
            TipText = "Italicizes the selected text (" & CtrlI & ")."
        ElseIf sender Is cmdUnderline Then
            TipText = "Underlines the selected text (" & CtrlU & ")."
        ElseIf sender Is cmdStrikeout Then
            TipText = "Draws a line through the selected text (" & CtrlS & ")."
        ElseIf sender Is cmbColors Then
            TipText = "Changes the color of the selected text."
        ElseIf sender Is cmbFont Then
            TipText = "Changes the font of the selected text."
        ElseIf sender Is btnImportSubjects Then
            TipText = "Takes the subjects from another page and puts them onto the current page."
        ElseIf sender Is cmdExport Then
            TipText = "Outputs the current page to a file. Formatting such as bolding and underlining will not be saved."
        ElseIf sender Is cmdPrevious Then
            TipText = "Goes to the previous page."
        ElseIf sender Is cmdSave Then
            TipText = "Saves the current page."
        ElseIf sender Is cmdSearch Then
            TipText = "Opens the desired page number."
        ElseIf sender Is cmdExit Then
            TipText = "Exits the program."
        ElseIf sender Is cmdNext Then
            TipText = "Goes to the next page."
        ElseIf sender Is btnSettings Then
            TipText = "Opens up the settings window."
        End If
        ToolTipText.SetToolTip(sender, TipText)
    End Sub

    ''' <summary>
    ''' Applies the picked colour to the last focused box, then updates the swatch. The swatch is
    ''' updated even when no box has had focus yet.
    ''' </summary>
    Private Sub cmbColors_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbColors.SelectedIndexChanged
        Dim DesiredColor As Color = DetermineColor(cmbColors.SelectedIndex)
        If Textbox IsNot Nothing Then
            ' An empty Text means the list was just cleared by PreserveFormatting, and a list without
            ' focus is only being refreshed by it, so no colour is applied.
            If cmbColors.Text = vbNullString OrElse Not cmbColors.Focused Then Exit Sub
            ' Colouring a selection is one undo step. It is queued as one, so UndoText does not
            ' take an earlier formatting group's count for it.
            If Textbox.SelectionLength > 0 Then
                With FormatLengths(GetTextBoxNumber(Textbox))
                    .Length(.CurrentPos) = 1
                    If .CurrentPos = 99 Then .CurrentPos = 0 Else .CurrentPos += 1
                End With
            End If
            Textbox.SelectionColor = DesiredColor
            HasModified = True
            ' Only after a click on the list does focus go back to the box with the caret
            ' restored; PreserveFormatting clears the flag, so each pick needs a new click.
            If ColorMouseClick Then
                Textbox.Focus()
                Textbox.SelectionStart = CharPosition
            End If
        End If
        lblColor.BackColor = DesiredColor
    End Sub

    ''' <summary>
    ''' Marks the next colour change as a user pick.
    ''' </summary>
    Private Sub cmbColors_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbColors.Click
        ColorMouseClick = True
    End Sub

    ''' <summary>
    ''' Changes the font family only after a click on the list. Each character keeps its own style,
    ''' but the size is always set to 8.25. A change made by code only refreshes the toolbar.
    ''' </summary>
    Private Sub cmbFont_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbFont.SelectedIndexChanged
        If Textbox IsNot Nothing Then
            ' Empty text means PreserveFormatting cleared the list for a mixed selection.
            If cmbFont.Text = vbNullString Then Exit Sub
            If FontMouseClick Then
                If Not Textbox.SelectedText = vbNullString Then
                    Dim CurrentPos As Integer = Textbox.SelectionStart
                    Dim EndPos As Integer = CurrentPos + Textbox.SelectionLength
                    ' Queues the selection length so the per-character font changes undo as one
                    ' group.
                    AddToQueue(Textbox)
                    For i = CurrentPos To EndPos - 1
                        Textbox.SelectionStart = i
                        Textbox.SelectionLength = 1
                        Textbox.SelectionFont = New Font(cmbFont.Text, 8.25, Textbox.SelectionFont.Style)
                    Next
                    Textbox.Focus()
                    Textbox.SelectionStart = CharPosition
                    Textbox.SelectionLength = EndPos - CurrentPos
                Else
                    ' No selection: sets the typing font at the caret and returns focus to the
                    ' box.
                    Textbox.SelectionFont = New Font(cmbFont.Text, 8.25, Textbox.SelectionFont.Style)
                    Textbox.Focus()
                End If
            End If
            ' Resyncs the toolbar and clears FontMouseClick, so the next font change needs a fresh
            ' click.
            PreserveFormatting(Textbox)
        End If
    End Sub

    ''' <summary>
    ''' Marks the next font change as a user pick.
    ''' </summary>
    Private Sub cmbFont_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbFont.Click
        FontMouseClick = True
    End Sub

    ''' <summary>
    ''' Opens a web page in the default browser; any failure is ignored.
    ''' </summary>
    Private Sub lblFullVersion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblFullVersion.Click
        Try : System.Diagnostics.Process.Start("http://www.vendor.example/products/consumer/planner.htm") : Catch : End Try
    End Sub
    ''' <summary>
    ''' Opens settings modally, only if that form is not already showing.
    ''' </summary>
    Private Sub btnSettings_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSettings.Click
        If Not frmSettings.Visible Then frmSettings.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Shows the info form modally over this window.
    ''' </summary>
    Private Sub lblAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblInfo.Click
        frmInfo.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Swaps the help icon for its highlighted image while the mouse is over it; MouseLeave swaps
    ''' it back.
    ''' </summary>
    Private Sub lblAbout_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblInfo.MouseEnter
        lblInfo.Image = My.Resources.HelpHighlighted
    End Sub

    Private Sub lblAbout_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblInfo.MouseLeave
        lblInfo.Image = My.Resources.Help
    End Sub
End Class
