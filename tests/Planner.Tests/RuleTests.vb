Imports Planner

''' <summary>The rules, branches and error paths that the jobs rest on.</summary>
Public Class RuleTests
    <Fact>
    Public Sub MissingPageFolder_GivesAnEmptyUnmodifiedPage()
        ' The page is saved so its folder exists, then deleted. This leaves LoadPage with no
        ' folder to read.
        Ui(Sub()
               SavePage()
               Directory.Delete(IxviNexPlannerPath & "\Data\Page 1", True)
               ' Text left in a box must be cleared by a load that finds nothing.
               Form.txtSubject5.Text = "left over"
               LoadPage()
           End Sub)
        Assert.Equal("", Ui(Function() Form.txtSubject5.Text))
        ' A load from a missing folder must also leave the page unmodified.
        Assert.False(Ui(Function() HasModified))
    End Sub

    <Fact>
    Public Sub StyleButtons_AreBlueOnlyWhereTheCaretIsStyled()
        Dim Box As RichTextBox = Form.txtSubject1Info
        Dim Other As RichTextBox = Form.txtSubject5
        Ui(Sub()
               Other.Text = "plain"
               Box.Text = "slanted"
               Box.Select(0, 7)
               PressCtrl(Box, Keys.I)
               ' x=300 lies past the end of "plain", so the caret lands in text without italics.
               ClickAt(Other, 300)
           End Sub)
        Assert.NotEqual(Color.Blue, Ui(Function() Form.cmdItalics.ForeColor))
        Ui(Sub() ClickAt(Box, 300))
        ' Clicking back into the italic text must turn the button blue again.
        Assert.Equal(Color.Blue, Ui(Function() Form.cmdItalics.ForeColor))
    End Sub

    <Fact>
    Public Sub ColourList_AndTheColourAtTheCaretAgreeAndOtherColoursShowAsBlack()
        Dim Box As RichTextBox = Form.txtSubject2Info
        Dim Other As RichTextBox = Form.txtSubject3Info
        ' Each call in the other box first recolours its whole text teal, a colour the list is
        ' expected not to name, so it must show as Black.
        Dim ListAtClickIn = Function(Target As RichTextBox) Ui(Function()
                                                                   If Target Is Other Then
                                                                       Other.Text = "teal"
                                                                       Other.SelectAll()
                                                                       Other.SelectionColor = Color.Teal
                                                                   End If
                                                                   ClickAt(Target, 300)
                                                                   Return Form.cmbColors.Text
                                                               End Function)
        For Index = 1 To 9
            ' Copying the index keeps the lambda from capturing the loop variable, which VB warns
            ' about.
            Dim Picked As Integer = Index
            ' Checking the teal box before each pick shows the list does not keep the previous
            ' pick.
            Assert.Equal("Black", ListAtClickIn(Other))
            Dim Applied As String = Ui(Function()
                                           Box.Focus()
                                           Box.Text = "colour"
                                           Box.SelectAll()
                                           Form.cmbColors.Focus()
                                           Form.cmbColors.SelectedIndex = Picked
                                           Return Box.SelectionColor.Name
                                       End Function)
            ' The colour's Name must equal the list item's text, so the list items are colour
            ' names.
            Assert.Equal(Ui(Function() Form.cmbColors.Items(Picked)), Applied)
            Assert.Equal("Black", ListAtClickIn(Other))
            ' Clicking back into the coloured box must show the applied colour in the list again.
            Assert.Equal(Applied, ListAtClickIn(Box))
        Next
    End Sub

    <Fact>
    Public Sub EditMenu_EnablesCutCopyDeleteBySelectionAndPasteByClipboard()
        Dim Box As RichTextBox = Form.txtSubject3
        Dim Menu As ContextMenuStrip = Ui(Function() Box.ContextMenuStrip)
        ' Items 3 to 6 are Cut, Copy, Paste and Delete, read while the menu is open and then
        ' closed again.
        Dim Shown = Function(SelectionLength As Integer) As Boolean()
                        Return Ui(Function()
                                      Box.Focus()
                                      Box.Text = "text"
                                      Box.Select(0, SelectionLength)
                                      Menu.Show(Box, New Point(5, 5))
                                      Dim Enabled As Boolean() = {Menu.Items(3).Enabled, Menu.Items(4).Enabled, Menu.Items(5).Enabled, Menu.Items(6).Enabled}
                                      Menu.Close()
                                      Return Enabled
                                  End Function)
                    End Function
        ' With clipboard text and a two-character selection, all four items must be enabled.
        Ui(Sub() Clipboard.SetText("clip"))
        Assert.Equal({True, True, True, True}, Shown(2))
        Ui(Sub() Clipboard.Clear())
        ' With the clipboard cleared and nothing selected, all four must be disabled.
        Assert.Equal({False, False, False, False}, Shown(0))
    End Sub

    <Fact>
    Public Sub TraySettings_AreReadFromTheFileAndAreFalseWithoutIt()
        Ui(Sub()
               ' The first line sets tray use and the second sets whether the tray message was
               ' shown.
               File.WriteAllLines(TraySettingsPath, {"True", "True"})
               LoadTraySettings()
           End Sub)
        Assert.True(Ui(Function() UsesSystemTray AndAlso HasShownTrayMsg))
        Ui(Sub()
               File.Delete(TraySettingsPath)
               LoadTraySettings()
           End Sub)
        ' Without the file, both flags fall back to False.
        Assert.False(Ui(Function() UsesSystemTray OrElse HasShownTrayMsg))
    End Sub

    <Fact>
    Public Sub ClosingWithUnsavedChanges_AsksAndNoKeepsTheWindow()
        Ui(Sub() HasModified = True)
        ' With tray use off, as the tray tests leave it, Close reaches the unsaved-changes
        ' question instead of hiding the window.
        Assert.True(Answering("IxviNex Planner", Sub() Form.Close(), Sub(Box) Click(Box, "No")))
        Assert.True(Ui(Function() Form.Visible AndAlso Not Form.IsDisposed))
    End Sub

    <Fact>
    Public Sub DateBox_TypedDateMovesTheCalendarAndOtherTextIsKept()
        Ui(Sub() Form.txtDate.Text = "3/4/2025")
        ' The VB date literal is month first, so the typed text is expected to be read as 4 March
        ' 2025.
        Assert.Equal(#3/4/2025#, Ui(Function() Form.calDate.SelectionStart))
        Ui(Sub() Form.txtDate.Text = "next Monday")
        Assert.Equal("next Monday", Ui(Function() Form.txtDate.Text))
        ' Text that is not a date stays in the box and leaves the calendar where it was.
        Assert.Equal(#3/4/2025#, Ui(Function() Form.calDate.SelectionStart))
    End Sub
End Class
