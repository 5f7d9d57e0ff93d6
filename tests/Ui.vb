Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs each test's work on one STA thread, where the program's default form instances live, and
''' answers the message boxes and dialogs the program opens modally, as a person would: a queued
''' answer clicks a message box button, a queued handler fills a dialog and clicks its buttons.
''' </summary>
Friend Module Ui
    Private ReadOnly work As New Concurrent.BlockingCollection(Of Action)
    Private uiThread As Thread
    Private stuck As Boolean
    Private ticker As Windows.Forms.Timer
    Private ReadOnly boxAnswers As New Queue(Of String)
    Private ReadOnly dialogHandlers As New Queue(Of Action(Of Form))
    Private ReadOnly handling As New HashSet(Of Form)
    ''' <summary>Caption and text of every message box shown, in order.</summary>
    Public ReadOnly Boxes As New List(Of String)
    Public Errors As New List(Of String)

    Public ReadOnly Property Main As frmMain
        Get
            Return Global.CompactZALBEFEN.My.MyProject.Forms.frmMain
        End Get
    End Property

    ''' <summary>Runs the action on the UI thread and waits for it; its failure fails the test.</summary>
    Public Sub Run(action As Action)
        If stuck Then Throw New TimeoutException("an earlier test left the UI thread busy")
        If uiThread Is Nothing Then
            uiThread = New Thread(Sub()
                                      ticker = New Windows.Forms.Timer With {.Interval = 50}
                                      AddHandler ticker.Tick, AddressOf answerModal
                                      ticker.Start()
                                      For Each a In work.GetConsumingEnumerable()
                                          a()
                                      Next
                                  End Sub)
            uiThread.SetApartmentState(ApartmentState.STA)
            uiThread.IsBackground = True
            uiThread.Start()
        End If
        Dim failure As Exception = Nothing
        Dim finished As New ManualResetEventSlim()
        work.Add(Sub()
                     Try
                         Errors.Clear()
                         action()
                         If Errors.Count > 0 Then Throw New Exception(String.Join(vbLf, Errors))
                         Assert.Empty(dialogHandlers)
                         Assert.Empty(boxAnswers)
                     Catch ex As Exception
                         failure = ex
                     Finally
                         dialogHandlers.Clear()
                         boxAnswers.Clear()
                         finished.Set()
                     End Try
                 End Sub)
        stuck = Not finished.Wait(TimeSpan.FromSeconds(CInt(If(Environment.GetEnvironmentVariable("UI_TIMEOUT"), "180"))))
        If stuck Then Throw New TimeoutException("UI work did not finish; open: " & String.Join(", ", Application.OpenForms.Cast(Of Form)().Select(Function(f) f.Name & If(f.Modal, "(modal)", ""))))
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>The next message box is answered with this button ("OK", "Yes", "No").</summary>
    Public Sub Answer(button As String)
        boxAnswers.Enqueue(button)
    End Sub

    ''' <summary>The next modal dialog of type T is handed to the handler.</summary>
    Public Sub OnDialog(Of T As Form)(handler As Action(Of T))
        dialogHandlers.Enqueue(Sub(f)
                                   If TypeOf f Is T Then
                                       handler(DirectCast(f, T))
                                   Else
                                       Errors.Add("Expected " & GetType(T).Name & ", got " & f.GetType().Name)
                                       f.Close()
                                   End If
                               End Sub)
    End Sub

    ''' <summary>
    ''' The next file dialog is answered as a person does: the path typed into its file name box and
    ''' its Save or Open button clicked.
    ''' </summary>
    Public Sub OnFileDialog(path As String)
        OnDialog(Of Form)(Sub(f)
                              Dim names = f.Controls.OfType(Of ComboBox)().Where(Function(c) c.GetType() Is GetType(ComboBox)).ToList()
                              names.Last().Text = path
                              f.Controls.OfType(Of Button)().First(Function(b) b.Text = "Save" Or b.Text = "Open").PerformClick()
                          End Sub)
    End Sub

    ''' <summary>Pumps messages until the condition holds.</summary>
    Public Sub WaitUntil(condition As Func(Of Boolean), Optional seconds As Integer = 20)
        Dim limit = DateTime.Now.AddSeconds(seconds)
        Do Until condition()
            If DateTime.Now > limit Then Throw New TimeoutException("condition not met")
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>
    ''' Each tick looks for the newest modal form not yet being answered and answers it from a
    ''' posted call, so that the timer keeps ticking inside any modal box that the answer opens.
    ''' </summary>
    Private Sub answerModal(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().Reverse().ToList()
            If f.Modal AndAlso f.Visible AndAlso f.IsHandleCreated AndAlso Not handling.Contains(f) Then
                handling.Add(f)
                f.BeginInvoke(New Action(Sub() answer(f)))
                Exit For
            End If
        Next
    End Sub

    Private Sub answer(f As Form)
        Try
            If f.GetType().Name = "MessageBoxForm" Then
                Dim text = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Boxes.Add(f.Text & ": " & CStr(text?.GetValue(f)))
                Dim wanted = If(boxAnswers.Count > 0, boxAnswers.Dequeue(), Nothing)
                Dim buttons = f.Controls.OfType(Of Button)().ToList()
                Dim button = buttons.FirstOrDefault(Function(b) b.Text.Replace("&", "") = If(wanted, "OK"))
                If button Is Nothing And wanted Is Nothing Then button = buttons.FirstOrDefault()
                If button Is Nothing Then
                    Errors.Add("No button " & wanted & " on " & f.Text)
                    f.Close()
                Else
                    button.PerformClick()
                End If
            ElseIf dialogHandlers.Count > 0 Then
                dialogHandlers.Dequeue()(f)
            Else
                Errors.Add("Unexpected dialog " & f.GetType().Name)
                f.Close()
            End If
        Catch ex As Exception
            Errors.Add(ex.ToString())
        Finally
            handling.Remove(f)
        End Try
    End Sub

    ''' <summary>
    ''' Starts the program once, through the splash screen as My.Application does, then gives each
    ''' test a new configuration with the three site fields filled.
    ''' </summary>
    Public Sub Fresh(Optional fill As Boolean = True)
        If Not Main.Visible Then
            Global.CompactZALBEFEN.My.MyProject.Forms.FormSplashScreen.Show()
            WaitUntil(Function() Main.Visible AndAlso Not Global.CompactZALBEFEN.My.MyProject.Forms.FormSplashScreen.Visible)
        End If
        Global.CompactZALBEFEN.My.MyProject.Forms.loopOptions.loadLoopOptionDefaults()
        If Not VariablesPanel.configSaved Then Answer("Yes")
        Main.ZALBEFENNewConfigToolStripMenuItem.PerformClick()
        If fill Then
            Main.txtSite.Text = "Site"
            Main.txtContractor.Text = "Integrator"
            Main.TextBoxEngineer.Text = "Engineer"
        End If
        Boxes.Clear()
    End Sub

    Public Function Forms() As Global.CompactZALBEFEN.My.MyProject.MyForms
        Return Global.CompactZALBEFEN.My.MyProject.Forms
    End Function

    Public Function Node(key As String, Optional index As Integer = 0) As TreeNode
        Return Main.TreeViewCompactSystem.Nodes.Find(key, True)(index)
    End Function

    ''' <summary>Selects the node as the right mouse button does, then clicks the menu item.</summary>
    Public Sub Choose(target As TreeNode, item As ToolStripItem)
        Main.TreeViewCompactSystem.SelectedNode = target
        item.PerformClick()
    End Sub
End Module
