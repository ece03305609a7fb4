<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IxviNexPlanner
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(IxviNexPlanner))
        Me.grpStuffToDo = New System.Windows.Forms.GroupBox()
        Me.calDate = New System.Windows.Forms.MonthCalendar()
        Me.btnImportSubjects = New System.Windows.Forms.Button()
        Me.cmbFont = New System.Windows.Forms.ComboBox()
        Me.lblColor = New System.Windows.Forms.Label()
        Me.cmbColors = New System.Windows.Forms.ComboBox()
        Me.cmdStrikeout = New System.Windows.Forms.Button()
        Me.cmdUnderline = New System.Windows.Forms.Button()
        Me.cmdItalics = New System.Windows.Forms.Button()
        Me.cmdBold = New System.Windows.Forms.Button()
        Me.cmdExport = New System.Windows.Forms.Button()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.txtDate = New System.Windows.Forms.RichTextBox()
        Me.cmdClear = New System.Windows.Forms.Button()
        Me.txtSubject5Info = New System.Windows.Forms.RichTextBox()
        Me.txtSubject5 = New System.Windows.Forms.RichTextBox()
        Me.lblSubject5 = New System.Windows.Forms.Label()
        Me.txtSubject4Info = New System.Windows.Forms.RichTextBox()
        Me.txtSubject4 = New System.Windows.Forms.RichTextBox()
        Me.lblSubject4 = New System.Windows.Forms.Label()
        Me.txtSubject3Info = New System.Windows.Forms.RichTextBox()
        Me.txtSubject3 = New System.Windows.Forms.RichTextBox()
        Me.lblSubject3 = New System.Windows.Forms.Label()
        Me.txtSubject2Info = New System.Windows.Forms.RichTextBox()
        Me.txtSubject2 = New System.Windows.Forms.RichTextBox()
        Me.lblSubject2 = New System.Windows.Forms.Label()
        Me.txtSubject1Info = New System.Windows.Forms.RichTextBox()
        Me.txtSubject1 = New System.Windows.Forms.RichTextBox()
        Me.lblSubject1 = New System.Windows.Forms.Label()
        Me.grpButtons = New System.Windows.Forms.GroupBox()
        Me.cmdNext = New System.Windows.Forms.Button()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.cmdSearch = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdPrevious = New System.Windows.Forms.Button()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.btnSettings = New System.Windows.Forms.Button()
        Me.lblFullVersion = New System.Windows.Forms.Label()
        Me.grpStuffToDo.SuspendLayout()
        Me.grpButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpStuffToDo
        '
        Me.grpStuffToDo.Controls.Add(Me.calDate)
        Me.grpStuffToDo.Controls.Add(Me.btnImportSubjects)
        Me.grpStuffToDo.Controls.Add(Me.cmbFont)
        Me.grpStuffToDo.Controls.Add(Me.lblColor)
        Me.grpStuffToDo.Controls.Add(Me.cmbColors)
        Me.grpStuffToDo.Controls.Add(Me.cmdStrikeout)
        Me.grpStuffToDo.Controls.Add(Me.cmdUnderline)
        Me.grpStuffToDo.Controls.Add(Me.cmdItalics)
        Me.grpStuffToDo.Controls.Add(Me.cmdBold)
        Me.grpStuffToDo.Controls.Add(Me.cmdExport)
        Me.grpStuffToDo.Controls.Add(Me.lblDate)
        Me.grpStuffToDo.Controls.Add(Me.txtDate)
        Me.grpStuffToDo.Controls.Add(Me.cmdClear)
        Me.grpStuffToDo.Controls.Add(Me.txtSubject5Info)
        Me.grpStuffToDo.Controls.Add(Me.txtSubject5)
        Me.grpStuffToDo.Controls.Add(Me.lblSubject5)
        Me.grpStuffToDo.Controls.Add(Me.txtSubject4Info)
        Me.grpStuffToDo.Controls.Add(Me.txtSubject4)
        Me.grpStuffToDo.Controls.Add(Me.lblSubject4)
        Me.grpStuffToDo.Controls.Add(Me.txtSubject3Info)
        Me.grpStuffToDo.Controls.Add(Me.txtSubject3)
        Me.grpStuffToDo.Controls.Add(Me.lblSubject3)
        Me.grpStuffToDo.Controls.Add(Me.txtSubject2Info)
        Me.grpStuffToDo.Controls.Add(Me.txtSubject2)
        Me.grpStuffToDo.Controls.Add(Me.lblSubject2)
        Me.grpStuffToDo.Controls.Add(Me.txtSubject1Info)
        Me.grpStuffToDo.Controls.Add(Me.txtSubject1)
        Me.grpStuffToDo.Controls.Add(Me.lblSubject1)
        Me.grpStuffToDo.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpStuffToDo.Location = New System.Drawing.Point(5, 0)
        Me.grpStuffToDo.Name = "grpStuffToDo"
        Me.grpStuffToDo.Size = New System.Drawing.Size(490, 504)
        Me.grpStuffToDo.TabIndex = 0
        Me.grpStuffToDo.TabStop = False
        Me.grpStuffToDo.Text = "Stuff To Do:"
        '
        'calDate
        '
        Me.calDate.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.calDate.Location = New System.Drawing.Point(251, 57)
        Me.calDate.MaxSelectionCount = 1
        Me.calDate.Name = "calDate"
        Me.calDate.TabIndex = 0
        Me.calDate.TabStop = False
        Me.calDate.Visible = False
        '
        'btnImportSubjects
        '
        Me.btnImportSubjects.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnImportSubjects.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnImportSubjects.Enabled = False
        Me.btnImportSubjects.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImportSubjects.Location = New System.Drawing.Point(285, 316)
        Me.btnImportSubjects.Name = "btnImportSubjects"
        Me.btnImportSubjects.Size = New System.Drawing.Size(154, 26)
        Me.btnImportSubjects.TabIndex = 24
        Me.btnImportSubjects.Text = "Import Subjects From Page"
        Me.btnImportSubjects.UseVisualStyleBackColor = True
        '
        'cmbFont
        '
        Me.cmbFont.BackColor = System.Drawing.SystemColors.Window
        Me.cmbFont.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFont.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFont.FormattingEnabled = True
        Me.cmbFont.Items.AddRange(New Object() {"Arial", "Calibri", "Comic Sans MS", "Tahoma", "Times New Roman", "Verdana"})
        Me.cmbFont.Location = New System.Drawing.Point(377, 219)
        Me.cmbFont.Name = "cmbFont"
        Me.cmbFont.Size = New System.Drawing.Size(83, 23)
        Me.cmbFont.TabIndex = 23
        '
        'lblColor
        '
        Me.lblColor.BackColor = System.Drawing.Color.Black
        Me.lblColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblColor.Location = New System.Drawing.Point(273, 220)
        Me.lblColor.Name = "lblColor"
        Me.lblColor.Size = New System.Drawing.Size(29, 24)
        Me.lblColor.TabIndex = 0
        '
        'cmbColors
        '
        Me.cmbColors.BackColor = System.Drawing.SystemColors.Window
        Me.cmbColors.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbColors.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbColors.FormattingEnabled = True
        Me.cmbColors.Items.AddRange(New Object() {"Black", "Blue", "Red", "Green", "Orange", "Yellow", "Pink", "Purple", "Brown", "Gray"})
        Me.cmbColors.Location = New System.Drawing.Point(308, 219)
        Me.cmbColors.Name = "cmbColors"
        Me.cmbColors.Size = New System.Drawing.Size(62, 23)
        Me.cmbColors.TabIndex = 22
        '
        'cmdStrikeout
        '
        Me.cmdStrikeout.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdStrikeout.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Strikeout, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdStrikeout.Location = New System.Drawing.Point(411, 122)
        Me.cmdStrikeout.Name = "cmdStrikeout"
        Me.cmdStrikeout.Size = New System.Drawing.Size(28, 26)
        Me.cmdStrikeout.TabIndex = 21
        Me.cmdStrikeout.Text = "S"
        Me.cmdStrikeout.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdStrikeout.UseVisualStyleBackColor = True
        '
        'cmdUnderline
        '
        Me.cmdUnderline.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdUnderline.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUnderline.Location = New System.Drawing.Point(377, 122)
        Me.cmdUnderline.Name = "cmdUnderline"
        Me.cmdUnderline.Size = New System.Drawing.Size(28, 26)
        Me.cmdUnderline.TabIndex = 20
        Me.cmdUnderline.Text = "U"
        Me.cmdUnderline.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdUnderline.UseVisualStyleBackColor = True
        '
        'cmdItalics
        '
        Me.cmdItalics.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdItalics.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdItalics.Location = New System.Drawing.Point(343, 122)
        Me.cmdItalics.Name = "cmdItalics"
        Me.cmdItalics.Size = New System.Drawing.Size(28, 26)
        Me.cmdItalics.TabIndex = 19
        Me.cmdItalics.Text = "I"
        Me.cmdItalics.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdItalics.UseVisualStyleBackColor = True
        '
        'cmdBold
        '
        Me.cmdBold.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdBold.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBold.Location = New System.Drawing.Point(309, 122)
        Me.cmdBold.Name = "cmdBold"
        Me.cmdBold.Size = New System.Drawing.Size(28, 26)
        Me.cmdBold.TabIndex = 18
        Me.cmdBold.Text = "B"
        Me.cmdBold.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdBold.UseVisualStyleBackColor = True
        '
        'cmdExport
        '
        Me.cmdExport.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdExport.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExport.Location = New System.Drawing.Point(319, 415)
        Me.cmdExport.Name = "cmdExport"
        Me.cmdExport.Size = New System.Drawing.Size(100, 24)
        Me.cmdExport.TabIndex = 25
        Me.cmdExport.Text = "Export page"
        Me.cmdExport.UseVisualStyleBackColor = True
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDate.Location = New System.Drawing.Point(348, 33)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(34, 15)
        Me.lblDate.TabIndex = 7
        Me.lblDate.Text = "Date:"
        '
        'txtDate
        '
        Me.txtDate.AcceptsTab = True
        Me.txtDate.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDate.Location = New System.Drawing.Point(385, 30)
        Me.txtDate.MaxLength = 200
        Me.txtDate.Multiline = False
        Me.txtDate.Name = "txtDate"
        Me.txtDate.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Horizontal
        Me.txtDate.Size = New System.Drawing.Size(92, 22)
        Me.txtDate.TabIndex = 1
        Me.txtDate.Text = ""
        '
        'cmdClear
        '
        Me.cmdClear.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdClear.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClear.Enabled = False
        Me.cmdClear.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClear.Location = New System.Drawing.Point(274, 27)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Size = New System.Drawing.Size(71, 26)
        Me.cmdClear.TabIndex = 17
        Me.cmdClear.Text = "Clear Page"
        Me.cmdClear.UseVisualStyleBackColor = True
        '
        'txtSubject5Info
        '
        Me.txtSubject5Info.AcceptsTab = True
        Me.txtSubject5Info.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSubject5Info.Location = New System.Drawing.Point(13, 445)
        Me.txtSubject5Info.Name = "txtSubject5Info"
        Me.txtSubject5Info.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.txtSubject5Info.Size = New System.Drawing.Size(464, 52)
        Me.txtSubject5Info.TabIndex = 11
        Me.txtSubject5Info.Text = ""
        '
        'txtSubject5
        '
        Me.txtSubject5.AcceptsTab = True
        Me.txtSubject5.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSubject5.Location = New System.Drawing.Point(90, 417)
        Me.txtSubject5.MaxLength = 200
        Me.txtSubject5.Multiline = False
        Me.txtSubject5.Name = "txtSubject5"
        Me.txtSubject5.Size = New System.Drawing.Size(163, 22)
        Me.txtSubject5.TabIndex = 10
        Me.txtSubject5.Text = ""
        '
        'lblSubject5
        '
        Me.lblSubject5.AutoSize = True
        Me.lblSubject5.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSubject5.Location = New System.Drawing.Point(14, 421)
        Me.lblSubject5.Name = "lblSubject5"
        Me.lblSubject5.Size = New System.Drawing.Size(69, 15)
        Me.lblSubject5.TabIndex = 0
        Me.lblSubject5.Text = "Subject #5:"
        '
        'txtSubject4Info
        '
        Me.txtSubject4Info.AcceptsTab = True
        Me.txtSubject4Info.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSubject4Info.Location = New System.Drawing.Point(13, 348)
        Me.txtSubject4Info.Name = "txtSubject4Info"
        Me.txtSubject4Info.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.txtSubject4Info.Size = New System.Drawing.Size(464, 52)
        Me.txtSubject4Info.TabIndex = 9
        Me.txtSubject4Info.Text = ""
        '
        'txtSubject4
        '
        Me.txtSubject4.AcceptsTab = True
        Me.txtSubject4.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSubject4.Location = New System.Drawing.Point(90, 320)
        Me.txtSubject4.MaxLength = 200
        Me.txtSubject4.Multiline = False
        Me.txtSubject4.Name = "txtSubject4"
        Me.txtSubject4.Size = New System.Drawing.Size(167, 22)
        Me.txtSubject4.TabIndex = 8
        Me.txtSubject4.Text = ""
        '
        'lblSubject4
        '
        Me.lblSubject4.AutoSize = True
        Me.lblSubject4.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSubject4.Location = New System.Drawing.Point(14, 324)
        Me.lblSubject4.Name = "lblSubject4"
        Me.lblSubject4.Size = New System.Drawing.Size(69, 15)
        Me.lblSubject4.TabIndex = 0
        Me.lblSubject4.Text = "Subject #4:"
        '
        'txtSubject3Info
        '
        Me.txtSubject3Info.AcceptsTab = True
        Me.txtSubject3Info.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSubject3Info.Location = New System.Drawing.Point(13, 251)
        Me.txtSubject3Info.Name = "txtSubject3Info"
        Me.txtSubject3Info.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.txtSubject3Info.Size = New System.Drawing.Size(464, 52)
        Me.txtSubject3Info.TabIndex = 7
        Me.txtSubject3Info.Text = ""
        '
        'txtSubject3
        '
        Me.txtSubject3.AcceptsTab = True
        Me.txtSubject3.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSubject3.Location = New System.Drawing.Point(90, 222)
        Me.txtSubject3.MaxLength = 200
        Me.txtSubject3.Multiline = False
        Me.txtSubject3.Name = "txtSubject3"
        Me.txtSubject3.Size = New System.Drawing.Size(167, 22)
        Me.txtSubject3.TabIndex = 6
        Me.txtSubject3.Text = ""
        '
        'lblSubject3
        '
        Me.lblSubject3.AutoSize = True
        Me.lblSubject3.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSubject3.Location = New System.Drawing.Point(14, 226)
        Me.lblSubject3.Name = "lblSubject3"
        Me.lblSubject3.Size = New System.Drawing.Size(69, 15)
        Me.lblSubject3.TabIndex = 0
        Me.lblSubject3.Text = "Subject #3:"
        '
        'txtSubject2Info
        '
        Me.txtSubject2Info.AcceptsTab = True
        Me.txtSubject2Info.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSubject2Info.Location = New System.Drawing.Point(13, 153)
        Me.txtSubject2Info.Name = "txtSubject2Info"
        Me.txtSubject2Info.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.txtSubject2Info.Size = New System.Drawing.Size(464, 52)
        Me.txtSubject2Info.TabIndex = 5
        Me.txtSubject2Info.Text = ""
        '
        'txtSubject2
        '
        Me.txtSubject2.AcceptsTab = True
        Me.txtSubject2.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSubject2.Location = New System.Drawing.Point(90, 126)
        Me.txtSubject2.MaxLength = 200
        Me.txtSubject2.Multiline = False
        Me.txtSubject2.Name = "txtSubject2"
        Me.txtSubject2.Size = New System.Drawing.Size(167, 22)
        Me.txtSubject2.TabIndex = 4
        Me.txtSubject2.Text = ""
        '
        'lblSubject2
        '
        Me.lblSubject2.AutoSize = True
        Me.lblSubject2.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSubject2.Location = New System.Drawing.Point(14, 130)
        Me.lblSubject2.Name = "lblSubject2"
        Me.lblSubject2.Size = New System.Drawing.Size(69, 15)
        Me.lblSubject2.TabIndex = 0
        Me.lblSubject2.Text = "Subject #2:"
        '
        'txtSubject1Info
        '
        Me.txtSubject1Info.AcceptsTab = True
        Me.txtSubject1Info.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSubject1Info.Location = New System.Drawing.Point(13, 57)
        Me.txtSubject1Info.Name = "txtSubject1Info"
        Me.txtSubject1Info.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.txtSubject1Info.Size = New System.Drawing.Size(464, 52)
        Me.txtSubject1Info.TabIndex = 3
        Me.txtSubject1Info.Text = ""
        '
        'txtSubject1
        '
        Me.txtSubject1.AcceptsTab = True
        Me.txtSubject1.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSubject1.Location = New System.Drawing.Point(90, 29)
        Me.txtSubject1.MaxLength = 200
        Me.txtSubject1.Multiline = False
        Me.txtSubject1.Name = "txtSubject1"
        Me.txtSubject1.Size = New System.Drawing.Size(167, 22)
        Me.txtSubject1.TabIndex = 2
        Me.txtSubject1.Text = ""
        '
        'lblSubject1
        '
        Me.lblSubject1.AutoSize = True
        Me.lblSubject1.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSubject1.Location = New System.Drawing.Point(14, 33)
        Me.lblSubject1.Name = "lblSubject1"
        Me.lblSubject1.Size = New System.Drawing.Size(67, 15)
        Me.lblSubject1.TabIndex = 0
        Me.lblSubject1.Text = "Subject #1:"
        '
        'grpButtons
        '
        Me.grpButtons.Controls.Add(Me.cmdNext)
        Me.grpButtons.Controls.Add(Me.cmdExit)
        Me.grpButtons.Controls.Add(Me.cmdSearch)
        Me.grpButtons.Controls.Add(Me.cmdSave)
        Me.grpButtons.Controls.Add(Me.cmdPrevious)
        Me.grpButtons.Location = New System.Drawing.Point(5, 504)
        Me.grpButtons.Name = "grpButtons"
        Me.grpButtons.Size = New System.Drawing.Size(490, 60)
        Me.grpButtons.TabIndex = 2
        Me.grpButtons.TabStop = False
        '
        'cmdNext
        '
        Me.cmdNext.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdNext.Enabled = False
        Me.cmdNext.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNext.Location = New System.Drawing.Point(405, 23)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(62, 28)
        Me.cmdNext.TabIndex = 16
        Me.cmdNext.Text = "Next"
        Me.cmdNext.UseVisualStyleBackColor = True
        '
        'cmdExit
        '
        Me.cmdExit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdExit.Font = New System.Drawing.Font("Comic Sans MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExit.Location = New System.Drawing.Point(309, 14)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(73, 37)
        Me.cmdExit.TabIndex = 15
        Me.cmdExit.Text = "Exit"
        Me.cmdExit.UseVisualStyleBackColor = True
        '
        'cmdSearch
        '
        Me.cmdSearch.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdSearch.Enabled = False
        Me.cmdSearch.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSearch.Location = New System.Drawing.Point(202, 19)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Size = New System.Drawing.Size(82, 30)
        Me.cmdSearch.TabIndex = 14
        Me.cmdSearch.Text = "Search Page"
        Me.cmdSearch.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdSave.Font = New System.Drawing.Font("Comic Sans MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.Location = New System.Drawing.Point(107, 14)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(73, 37)
        Me.cmdSave.TabIndex = 13
        Me.cmdSave.Text = "Save"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cmdPrevious
        '
        Me.cmdPrevious.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdPrevious.Enabled = False
        Me.cmdPrevious.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrevious.Location = New System.Drawing.Point(23, 23)
        Me.cmdPrevious.Name = "cmdPrevious"
        Me.cmdPrevious.Size = New System.Drawing.Size(62, 28)
        Me.cmdPrevious.TabIndex = 12
        Me.cmdPrevious.Text = "Previous"
        Me.cmdPrevious.UseVisualStyleBackColor = True
        '
        'lblInfo
        '
        Me.lblInfo.BackColor = System.Drawing.Color.Transparent
        Me.lblInfo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblInfo.Image = CType(resources.GetObject("lblInfo.Image"), System.Drawing.Image)
        Me.lblInfo.Location = New System.Drawing.Point(481, 577)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(20, 16)
        Me.lblInfo.TabIndex = 27
        '
        'btnSettings
        '
        Me.btnSettings.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSettings.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSettings.Location = New System.Drawing.Point(400, 567)
        Me.btnSettings.Name = "btnSettings"
        Me.btnSettings.Size = New System.Drawing.Size(67, 24)
        Me.btnSettings.TabIndex = 26
        Me.btnSettings.Text = "Settings"
        Me.btnSettings.UseVisualStyleBackColor = True
        '
        'lblFullVersion
        '
        Me.lblFullVersion.AutoSize = True
        Me.lblFullVersion.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblFullVersion.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFullVersion.ForeColor = System.Drawing.Color.MediumBlue
        Me.lblFullVersion.Location = New System.Drawing.Point(260, 572)
        Me.lblFullVersion.Name = "lblFullVersion"
        Me.lblFullVersion.Size = New System.Drawing.Size(134, 15)
        Me.lblFullVersion.TabIndex = 28
        Me.lblFullVersion.Text = "Purchase the full version"
        '
        'IxviNexPlanner
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(500, 594)
        Me.Controls.Add(Me.lblFullVersion)
        Me.Controls.Add(Me.btnSettings)
        Me.Controls.Add(Me.grpButtons)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.grpStuffToDo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "IxviNexPlanner"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "IxviNex Planner"
        Me.grpStuffToDo.ResumeLayout(False)
        Me.grpStuffToDo.PerformLayout()
        Me.grpButtons.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpStuffToDo As System.Windows.Forms.GroupBox
    Friend WithEvents lblSubject1 As System.Windows.Forms.Label
    Friend WithEvents txtSubject1 As System.Windows.Forms.RichTextBox
    Friend WithEvents txtSubject5Info As System.Windows.Forms.RichTextBox
    Friend WithEvents txtSubject5 As System.Windows.Forms.RichTextBox
    Friend WithEvents lblSubject5 As System.Windows.Forms.Label
    Friend WithEvents txtSubject4Info As System.Windows.Forms.RichTextBox
    Friend WithEvents txtSubject4 As System.Windows.Forms.RichTextBox
    Friend WithEvents lblSubject4 As System.Windows.Forms.Label
    Friend WithEvents txtSubject3Info As System.Windows.Forms.RichTextBox
    Friend WithEvents txtSubject3 As System.Windows.Forms.RichTextBox
    Friend WithEvents lblSubject3 As System.Windows.Forms.Label
    Friend WithEvents txtSubject2Info As System.Windows.Forms.RichTextBox
    Friend WithEvents txtSubject2 As System.Windows.Forms.RichTextBox
    Friend WithEvents lblSubject2 As System.Windows.Forms.Label
    Friend WithEvents txtSubject1Info As System.Windows.Forms.RichTextBox
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents txtDate As System.Windows.Forms.RichTextBox
    Friend WithEvents cmdClear As System.Windows.Forms.Button
    Friend WithEvents cmdExport As System.Windows.Forms.Button
    Friend WithEvents cmdStrikeout As System.Windows.Forms.Button
    Friend WithEvents cmdUnderline As System.Windows.Forms.Button
    Friend WithEvents cmdItalics As System.Windows.Forms.Button
    Friend WithEvents cmdBold As System.Windows.Forms.Button
    Friend WithEvents lblColor As System.Windows.Forms.Label
    Friend WithEvents cmbColors As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFont As System.Windows.Forms.ComboBox
    Friend WithEvents btnImportSubjects As System.Windows.Forms.Button
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents grpButtons As System.Windows.Forms.GroupBox
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents cmdSearch As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdPrevious As System.Windows.Forms.Button
    Friend WithEvents btnSettings As System.Windows.Forms.Button
    Friend WithEvents calDate As System.Windows.Forms.MonthCalendar
    Friend WithEvents lblFullVersion As System.Windows.Forms.Label

End Class
