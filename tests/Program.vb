Imports System.Threading

''' <summary>
''' Starts the program as its start does (the application framework's Run, which creates Main),
''' each start on a UI thread of its own, and runs test steps on that thread.
''' </summary>
Public Class Program
    ''' <summary>The program most tests drive, started once with the stand-in's port listed.</summary>
    Public Shared ReadOnly Property Started As Program
        Get
            If first Is Nothing Then
                first = New Program()
                AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() first.Close()
            End If
            Return first
        End Get
    End Property
    Private Shared first As Program
    Public Form As WeltaLia.Main
    Private ReadOnly thread As Thread

    ''' <summary>
    ''' Starts the program. answer is called on the program's thread, every 200 ms until it is
    ''' started, with each open form, so it can answer a dialog that the start opens.
    ''' </summary>
    Public Sub New(Optional answer As Action(Of Form) = Nothing)
        Dim shown As New ManualResetEvent(False)
        thread = New Thread(Sub()
                                     If answer IsNot Nothing Then Answering(answer)
                                     Dim app As New WeltaLia.My.MyApplication
                                     AddHandler app.Startup, Sub()
                                                                 Form = WeltaLia.My.MyProject.Forms.Main
                                                                 AddHandler Form.Shown, Sub() shown.Set()
                                                             End Sub
                                     app.Run(New String() {})
                                 End Sub)
        thread.SetApartmentState(ApartmentState.STA)
        thread.IsBackground = True
        thread.Start()
        Assert.True(shown.WaitOne(60000), "Main did not show")
    End Sub

    ''' <summary>Closes Main, which ends the program, and waits for its thread to end.</summary>
    Public Sub Close()
        Form.BeginInvoke(New Action(AddressOf Form.Close))
        thread.Join(10000)
    End Sub

    ''' <summary>Runs step on the program's thread and hands back what it throws.</summary>
    Public Sub Run(action As Action)
        Dim failure As Exception = Nothing
        Form.Invoke(Sub()
                        Try
                            action()
                        Catch ex As Exception
                            failure = ex
                        End Try
                    End Sub)
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    Public Function Run(Of T)(action As Func(Of T)) As T
        Dim result As T
        Run(Sub() result = action())
        Return result
    End Function

    ''' <summary>Runs step while a Forms timer passes each open form to answer.</summary>
    Public Sub Run(action As Action, answer As Action(Of Form))
        Run(Sub()
                Dim timer As Windows.Forms.Timer = Answering(answer)
                Try
                    action()
                Finally
                    timer.Dispose()
                End Try
            End Sub)
    End Sub

    Private Shared Function Answering(answer As Action(Of Form)) As Windows.Forms.Timer
        Dim timer As New Windows.Forms.Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   For Each open As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       answer(open)
                                   Next
                               End Sub
        timer.Start()
        Return timer
    End Function

    ''' <summary>Waits on the test thread, while the program's thread goes on.</summary>
    Public Shared Sub Wait(milliseconds As Integer)
        Thread.Sleep(milliseconds)
    End Sub

    ''' <summary>Clicks a control the way a user does, Labels included.</summary>
    Public Shared Sub Click(control As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Brings the program back to rest between tests: not reading or recording, no auto zero, no
    ''' averaging.
    ''' </summary>
    Public Sub Idle()
        Run(Sub()
                If Form.Button1.Text = "Stop" Then Form.Button1.PerformClick()
                If Form.recording Then Form.stopClick()
                If Form.tarred Then Form.TareButton.PerformClick()
                Form.AvgSamplesCheckBox.Checked = False
                Form.PressureUnits.SelectedIndex = 0
                Form.TempUnits.SelectedIndex = 0
                Form.Show()
            End Sub)
    End Sub

    ''' <summary>Calls a member of the form that no control reaches directly.</summary>
    Public Function CallPrivate(name As String, ParamArray args As Object()) As Object
        Dim method As Reflection.MethodInfo = GetType(WeltaLia.Main).GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Return Run(Function() method.Invoke(Form, args))
    End Function

    ''' <summary>
    ''' Chooses the stand-in's port, a custom transfer function of 0 psi at 10 % to 1 psi at 90 %,
    ''' and Single Read.
    ''' </summary>
    Public Sub UseStandInWithCustom01()
        Run(Sub()
                Form.multRead.Checked = True
                Form.comportselect.SelectedItem = "/dev/ttyUSB-COM7"
                Form.AddressDropDn.SelectedItem = "Address 0x28"
            End Sub)
        Run(Sub() Form.FamilyCmboBox.SelectedItem = "Custom Set Up", Sub(f) SaveCustom(f, "0", "1", "10", "90"))
        Run(Sub() Form.singleRead.Checked = True)
    End Sub

    ''' <summary>Answers CustomSensor with the given low and high pressures and percents.</summary>
    Public Shared Sub SaveCustom(open As Form, low As String, high As String, lowPercent As String, highPercent As String)
        Dim dialog As WeltaLia.CustomSensor = TryCast(open, WeltaLia.CustomSensor)
        If dialog Is Nothing OrElse Not dialog.Visible Then Return
        dialog.TextBox1.Text = low
        dialog.TextBox2.Text = high
        dialog.TextBox4.Text = lowPercent
        dialog.TextBox3.Text = highPercent
        ' Clicked after this tick, so that a message box it opens can be answered by the next.
        dialog.BeginInvoke(New Action(AddressOf dialog.Savebtn.PerformClick))
    End Sub

    ''' <summary>Multiple Reads every 100 ms: Start.</summary>
    Public Sub StartMultipleReads()
        Run(Sub()
                Form.multRead.Checked = True
                Form.UpdateInterval.Value = 100
                Form.Button1.PerformClick()
            End Sub)
    End Sub

    ''' <summary>Single Read: one click on Start, and the pressure and temperature shown.</summary>
    Public Function ReadOnce() As String
        Return Run(Function()
                       Form.Button1.PerformClick()
                       Return Form.PressureLabel.Text & " " & Form.TempBlueLabel.Text
                   End Function)
    End Function

    ''' <summary>Closes a message box, noting its caption in answered.</summary>
    Public Shared Sub CloseMessageBox(open As Form, answered As List(Of String))
        If open.GetType().Name.Contains("MessageBox") And open.Visible Then
            answered.Add(open.Text)
            open.Close()
        End If
    End Sub

    ''' <summary>Runs action with the stand-in's port out of the list of serial ports.</summary>
    Public Shared Sub WithoutStandIn(action As Action)
        ' Renamed within /dev, so that the link itself moves.
        File.Move("/dev/ttyUSB-COM7", "/dev/hidden-COM7")
        Try
            action()
        Finally
            File.Move("/dev/hidden-COM7", "/dev/ttyUSB-COM7")
        End Try
    End Sub

    ''' <summary>
    ''' Runs action with an empty /dev but for null, zero and the random devices, so that no
    ''' serial port is listed.
    ''' </summary>
    Public Shared Sub WithoutSerialPorts(action As Action)
        Process.Start("sh", "-c ""mkdir -p /tmp/nodev && mount -t tmpfs none /tmp/nodev && for d in null zero random urandom; do touch /tmp/nodev/$d && mount --bind /dev/$d /tmp/nodev/$d; done && mount --rbind /tmp/nodev /dev""").WaitForExit()
        Try
            action()
        Finally
            Process.Start("sh", "-c ""umount -l /dev && umount -l /tmp/nodev""").WaitForExit()
        End Try
    End Sub
End Class
