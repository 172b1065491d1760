Imports System.Runtime.ExceptionServices
Imports System.Threading

''' <summary>
''' One UI thread with a message loop for every form of the tests, as the program has one; tests
''' run their steps on it and wait on their own thread while it keeps pumping.
''' </summary>
Friend Module Ui
    Private ReadOnly uiContext As SynchronizationContext = StartUiThread()

    Private Function StartUiThread() As SynchronizationContext
        Dim ready As New ManualResetEvent(False)
        Dim context As SynchronizationContext = Nothing
        Dim loopThread As New Thread(Sub()
                                         context = New WindowsFormsSynchronizationContext()
                                         SynchronizationContext.SetSynchronizationContext(context)
                                         ready.Set()
                                         Application.Run()
                                     End Sub)
        loopThread.SetApartmentState(ApartmentState.STA)
        loopThread.IsBackground = True
        loopThread.Start()
        ready.WaitOne()
        Return context
    End Function

    ''' <summary>Runs a step on the UI thread and waits for it; a step held up by a window it opened fails after a minute.</summary>
    Function OnUi(Of T)(ByVal func As Func(Of T)) As T
        Dim result As T
        Dim failure As Exception = Nothing
        Dim done As New ManualResetEvent(False)
        uiContext.Post(Sub()
                           Try
                               result = func()
                           Catch ex As Exception
                               failure = ex
                           End Try
                           done.Set()
                       End Sub, Nothing)
        If Not done.WaitOne(60000) Then Throw New TimeoutException("The step on the UI thread did not end in 60 s.")
        If failure IsNot Nothing Then ExceptionDispatchInfo.Capture(failure).Throw()
        Return result
    End Function

    Sub OnUi(ByVal action As Action)
        OnUi(Function()
                 action()
                 Return True
             End Function)
    End Sub

    ''' <summary>Started steps that have not ended: a modal window they opened is still on the UI thread's stack.</summary>
    Private pending As Integer

    ''' <summary>Starts a step on the UI thread without waiting: for a click that opens a modal window.</summary>
    Sub PostUi(ByVal action As Action)
        Interlocked.Increment(pending)
        uiContext.Post(Sub()
                           Try
                               action()
                           Finally
                               Interlocked.Decrement(pending)
                           End Try
                       End Sub, Nothing)
    End Sub

    ''' <summary>Waits until the modal windows that started steps opened have all returned.</summary>
    Sub WaitForModalsToReturn()
        WaitUntil(Function() pending = 0)
    End Sub

    ''' <summary>Waits, while the UI thread pumps, until the condition read on it holds.</summary>
    Sub WaitUntil(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 20)
        Dim deadline As Date = Now.AddSeconds(seconds)
        Do Until OnUi(condition)
            If Now > deadline Then Throw New TimeoutException("The condition did not hold in " & seconds & " s.")
            Thread.Sleep(50)
        Loop
    End Sub

    ''' <summary>Waits for an open window that fits and returns it.</summary>
    Function WaitForForm(ByVal fits As Func(Of Form, Boolean)) As Form
        Dim found As Form = Nothing
        WaitUntil(Function()
                      found = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Visible AndAlso fits(f))
                      Return found IsNot Nothing
                  End Function)
        Return found
    End Function

    ''' <summary>Opens a window from the main window's menu, as a user does, and returns it.</summary>
    Function Open(Of T As Form)(ByVal item As Func(Of ToolStripMenuItem)) As T
        WaitForModalsToReturn()
        PostUi(Sub() item().PerformClick())
        Return CType(WaitForForm(Function(f) TypeOf f Is T), T)
    End Function

    ''' <summary>The message boxes open now, on any thread.</summary>
    Function OpenMessageBoxes() As List(Of Form)
        Return OnUi(Function() Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList())
    End Function

    ''' <summary>Waits for a message box, answers it and returns its caption and text as "caption: text".</summary>
    Function AnswerMessageBox(Optional ByVal answer As DialogResult = DialogResult.OK) As String
        Dim box As Form = WaitForForm(Function(f) f.GetType().Name = "MessageBoxForm")
        Return OnUi(Function()
                        Dim text As String = box.Text & ": " & CStr(Field(box, "msgbox_text"))
                        CType(Field(box, "buttons"), Button()).First(Function(b) b IsNot Nothing AndAlso b.Text.Replace("&", "") = answer.ToString()).PerformClick()
                        Return text
                    End Function)
    End Function

    ''' <summary>Waits for a file dialog, enters the path and presses its Open or Save button.</summary>
    Sub AnswerFileDialog(ByVal path As String)
        Dim dialogForm As Form = WaitForForm(Function(f) f.GetType().Name = "DialogForm")
        OnUi(Sub()
                 Dim dialog As Object = Field(dialogForm, "owner")
                 CType(Field(dialog, "fileNameComboBox"), ComboBox).Text = path
                 CType(Field(dialog, "openSaveButton"), Button).PerformClick()
             End Sub)
    End Sub

    ''' <summary>Reads a private field of the object or of one of its base classes.</summary>
    Function Field(ByVal owner As Object, ByVal name As String) As Object
        Dim type As Type = owner.GetType()
        Do Until type.GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) IsNot Nothing
            type = type.BaseType
        Loop
        Return type.GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(owner)
    End Function

    ''' <summary>Calls a private method of the object.</summary>
    Function CallPrivate(ByVal owner As Object, ByVal name As String, ByVal ParamArray args As Object()) As Object
        Return owner.GetType().GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(owner, args)
    End Function

    ''' <summary>The program's default instances of its forms, as its own code reaches them; read on the UI thread.</summary>
    ReadOnly Property Forms As Show_My_IP.My.MyProject.MyForms
        Get
            Return Show_My_IP.My.MyProject.Forms
        End Get
    End Property

    ReadOnly Property Settings As Show_My_IP.My.MySettings
        Get
            Return Show_My_IP.My.MySettings.Default
        End Get
    End Property

    ''' <summary>A file in the program folder.</summary>
    Function ProgramFile(ByVal name As String) As String
        Return Path.Combine(Application.StartupPath, name)
    End Function
End Module
