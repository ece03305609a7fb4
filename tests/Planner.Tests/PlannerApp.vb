Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program once for the whole run, as a user does (My.Application with its main
''' form), on a thread of its own, and lets the tests act on that thread. The data folder is set
''' to a temporary one before the window exists.
''' </summary>
Friend Module PlannerApp
    Private Started As New ManualResetEvent(False)
    Private TheForm As Global.Planner.IxviNexPlanner

    Public ReadOnly Property Form As Global.Planner.IxviNexPlanner
        Get
            SyncLock Started
                If TheForm Is Nothing Then Start()
            End SyncLock
            Return TheForm
        End Get
    End Property

    Private Sub Start()
        Global.Planner.IxviNexPlannerPath = Path.Combine(Path.GetTempPath(), "PlannerTests-" & Guid.NewGuid().ToString("N"))
        Global.Planner.TraySettingsPath = Global.Planner.IxviNexPlannerPath & "\Data\traysettings.txt"
        Dim UiThread As New Thread(Sub()
                                       AddHandler Application.Idle, AddressOf FirstIdle
                                       Global.Planner.My.Application.Run(New String() {})
                                   End Sub)
        UiThread.IsBackground = True
        UiThread.SetApartmentState(ApartmentState.STA)
        UiThread.Start()
        If Not Started.WaitOne(60000) Then Throw New TimeoutException("The main window did not open.")
    End Sub

    Private Sub FirstIdle(ByVal sender As Object, ByVal e As EventArgs)
        RemoveHandler Application.Idle, AddressOf FirstIdle
        TheForm = Global.Planner.My.Forms.IxviNexPlanner
        Started.Set()
    End Sub

    ''' <summary>Runs Act on the program's thread and waits for it.</summary>
    Public Sub Ui(ByVal Act As Action)
        Form.Invoke(Act)
    End Sub

    Public Function Ui(Of T)(ByVal Act As Func(Of T)) As T
        Return CType(Form.Invoke(Act), T)
    End Function

    ''' <summary>Raises one of a control's events through its protected On... method.</summary>
    Public Sub Raise(ByVal Ctrl As Control, ByVal OnEvent As String, ByVal Args As EventArgs)
        Ctrl.GetType().GetMethod(OnEvent, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, New Type() {Args.GetType()}, Nothing).Invoke(Ctrl, New Object() {Args})
    End Sub

    ''' <summary>Ctrl and Key pressed in a box, as its KeyDown gives them.</summary>
    Public Sub PressCtrl(ByVal Box As RichTextBox, ByVal Key As Keys)
        Raise(Box, "OnKeyDown", New KeyEventArgs(Keys.Control Or Key))
    End Sub

    ''' <summary>A left click at X in a box: it takes the focus, then has its MouseDown.</summary>
    Public Sub ClickAt(ByVal Box As RichTextBox, ByVal X As Integer)
        Box.Focus()
        Raise(Box, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, X, 5, 0))
    End Sub

    ''' <summary>
    ''' Runs Act on the program's thread; when a window titled Title opens while Act waits, hands
    ''' it to Answer, which must close it. Returns False if no such window opened.
    ''' </summary>
    Public Function Answering(ByVal Title As String, ByVal Act As Action, ByVal Answer As Action(Of Form)) As Boolean
        Dim Seen As Boolean = False
        Dim Failure As Exception = Nothing
        Ui(Sub()
               Dim Watch As New System.Windows.Forms.Timer With {.Interval = 200}
               AddHandler Watch.Tick, Sub()
                                          For Each Open As Form In Application.OpenForms
                                              If Open IsNot Form AndAlso Open.Visible AndAlso Open.Text = Title Then
                                                  Watch.Stop()
                                                  Seen = True
                                                  Try
                                                      Answer(Open)
                                                  Catch ex As Exception
                                                      Failure = ex
                                                      Open.Close()
                                                  End Try
                                                  Exit For
                                              End If
                                          Next
                                      End Sub
               Watch.Start()
               Try
                   Act()
               Finally
                   Watch.Dispose()
               End Try
           End Sub)
        If Failure IsNot Nothing Then Throw Failure
        Return Seen
    End Function

    ''' <summary>Clicks the button of a message box by its text.</summary>
    Public Sub Click(ByVal Box As Form, ByVal ButtonText As String)
        For Each Ctrl As Control In Box.Controls
            If TypeOf Ctrl Is Button AndAlso Ctrl.Text = ButtonText Then
                CType(Ctrl, Button).PerformClick()
                Return
            End If
        Next
        Throw New InvalidOperationException("No button " & ButtonText)
    End Sub

    ''' <summary>Answers a Save As dialog with a file name.</summary>
    Public Sub SaveAs(ByVal Dialog As Form, ByVal Target As String)
        For Each Ctrl As Control In Dialog.Controls
            If Ctrl.GetType() Is GetType(ComboBox) AndAlso CType(Ctrl, ComboBox).DropDownStyle = ComboBoxStyle.DropDown Then Ctrl.Text = Target
        Next
        Click(Dialog, "Save")
    End Sub

    ''' <summary>The style of one character of a box.</summary>
    Public Function StyleAt(ByVal Box As RichTextBox, ByVal Index As Integer) As FontStyle
        Box.Select(Index, 1)
        Return Box.SelectionFont.Style
    End Function
End Module
