Imports System.Threading
Imports Service_Follow_Up_Lite

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program as it starts itself, on a thread of its own, and runs each test's steps on that
''' thread, where My.Forms gives the program's own forms. Message boxes are answered as they open.
''' </summary>
Friend Module Harness
    Private main As frmMain
    Private answers As New Queue(Of String)
    Private seen As New List(Of String)

    Public Const Added As String = "Successful: Data has added successfully."
    Public Const Updated As String = "Successful: Data has updated successfully."

    Public ReadOnly Property Forms As Global.Service_Follow_Up_Lite.My.MyProject.MyForms
        Get
            Return Global.Service_Follow_Up_Lite.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>
    ''' Runs the steps on the program's thread, then closes every window but the main one.
    ''' </summary>
    Public Sub Run(ByVal steps As Action(Of frmMain))
        Dim failure As Exception = Nothing

        Start()
        Dim done = main.BeginInvoke(New Action(
            Sub()
                Try
                    steps(main)
                Catch ex As Exception
                    failure = ex
                Finally
                    For Each child In Application.OpenForms.Cast(Of Form)().Where(Function(f) f IsNot main).ToList()
                        child.Close()
                    Next
                End Try
            End Sub))
        Assert.True(done.AsyncWaitHandle.WaitOne(120000), "the program did not answer")
        If failure IsNot Nothing Then
            Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
        End If
    End Sub

    Private Sub Start()
        If main IsNot Nothing Then
            Exit Sub
        End If

        IO.File.Delete(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Registers.mdb"))
        Dim program As New Thread(Sub() Global.Service_Follow_Up_Lite.My.MyApplication.Main(New String() {}))
        program.IsBackground = True
        program.SetApartmentState(ApartmentState.STA)
        program.Start()

        For wait = 1 To 600
            main = Application.OpenForms.OfType(Of frmMain)().FirstOrDefault()
            If main IsNot Nothing AndAlso main.IsHandleCreated Then
                Exit For
            End If
            Thread.Sleep(100)
        Next

        main.Invoke(New Action(
            Sub()
                Dim timer As New System.Windows.Forms.Timer With {.Interval = 50}
                AddHandler timer.Tick, AddressOf AnswerBoxes
                timer.Start()
            End Sub))
    End Sub

    ''' <summary>
    ''' Answers each open message box with the next queued answer, or OK, and notes its caption and text.
    ''' </summary>
    Private Sub AnswerBoxes(ByVal sender As Object, ByVal e As EventArgs)
        For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
            Dim answer As String = If(answers.Count > 0, answers.Dequeue(), "OK")
            seen.Add(box.Text & ": " & box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box))
            box.Controls.OfType(Of Button)().First(Function(b) b.Text = answer).PerformClick()
        Next
    End Sub

    ''' <summary>
    ''' Clicks the button or menu item and answers the message boxes that it opens, in order.
    ''' </summary>
    ''' <returns>Each message box that opened, as "caption: text"</returns>
    Public Function Click(ByVal target As Object, ByVal ParamArray replies As String()) As List(Of String)
        Return Act(Sub() target.PerformClick(), replies)
    End Function

    ''' <summary>
    ''' Presses Enter in the text box.
    ''' </summary>
    Public Function PressEnter(ByVal box As TextBox, ByVal ParamArray replies As String()) As List(Of String)
        Dim onKeyPress = GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Return Act(Sub() onKeyPress.Invoke(box, New Object() {New KeyPressEventArgs(ChrW(13))}), replies)
    End Function

    ''' <summary>
    ''' Registers a customer through the Customer Register.
    ''' </summary>
    Public Sub AddCustomer(ByVal phone As String, ByVal email As String)
        Dim customer = Forms.frmCustomer
        customer.phoneNum = phone
        customer.Show()
        customer.txtName.Text = "Customer " & phone
        customer.txtEmail.Text = email
        Assert.Equal({Added}, Click(customer.btnAdd))
        customer.Close()
    End Sub

    ''' <summary>
    ''' Registers a customer, then a service of that phone received on that day (today if none).
    ''' </summary>
    ''' <returns>The Service Register, showing the new service</returns>
    Public Function AddService(ByVal main As frmMain, ByVal phone As String, Optional ByVal email As String = "", Optional ByVal received As Date = Nothing) As frmService
        AddCustomer(phone, email)
        Click(main.mnuService)
        Dim service = Forms.frmService
        service.txtPhone.Text = phone
        service.dtpReceive.Value = If(received = Nothing, Today, received)
        service.txtProduct.Text = "Laptop"
        service.txtProblem.Text = "No power"
        Assert.Equal({Added}, Click(service.btnAdd))
        Return service
    End Function

    Private Function Act(ByVal work As Action, ByVal replies As String()) As List(Of String)
        answers = New Queue(Of String)(replies)
        seen = New List(Of String)
        work()
        Return seen
    End Function
End Module
