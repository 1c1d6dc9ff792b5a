Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Threading
Imports MELDAREL.Device

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Test helpers: every test body runs on one long-lived UI thread, where the windows are made and
''' the stand-in's events arrive; Pump lets the window's timers and events run.
''' </summary>
Public Module Ui

    Public Const UNIT_IP As String = "127.0.0.1"
    Public Const EXTENSION_IP As String = "127.0.0.2"
    ''' <summary>A master with older ETX firmware (119), for the windows' firmware rules.</summary>
    Public Const OLD_FIRMWARE_IP As String = "127.0.0.4"

    Private ReadOnly work As New BlockingCollection(Of Action)
    Private ReadOnly thread As Thread = StartThread()

    Private Function StartThread() As Thread
        Dim t As New Thread(Sub()
                                For Each a In work.GetConsumingEnumerable()
                                    a()
                                Next
                            End Sub)
        t.IsBackground = True
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        Return t
    End Function

    ''' <summary>Runs the body on the UI thread and rethrows what it threw.</summary>
    Public Sub Run(body As Action)
        Dim failure As Exception = Nothing
        Dim done As New ManualResetEventSlim
        work.Add(Sub()
                     Try
                         If SynchronizationContext.Current Is Nothing Then
                             SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext)
                         End If
                         body()
                     Catch ex As Exception
                         failure = ex
                     Finally
                         For Each f In Application.OpenForms.Cast(Of Form).ToList
                             f.Dispose()
                         Next
                         done.Set()
                     End Try
                 End Sub)
        done.Wait()
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>Lets timers and events run until the condition holds; False on timeout.</summary>
    Public Function Pump(condition As Func(Of Boolean), Optional seconds As Double = 10) As Boolean
        Dim until As Date = Date.Now.AddSeconds(seconds)
        While Date.Now < until
            Application.DoEvents()
            If condition() Then Return True
            Thread.Sleep(20)
        End While
        Return condition()
    End Function

    Public Sub Wait(seconds As Double)
        Pump(Function() False, seconds)
    End Sub

    ''' <summary>The texts of the message boxes Answer has answered.</summary>
    Public ReadOnly Shown As New List(Of String)

    ''' <summary>
    ''' Answers the modal boxes the window opens next, in turn: a DialogResult answers a message box
    ''' (its text goes to Shown), a path is typed in a file dialog's name box, then Save / Open is pressed.
    ''' </summary>
    Public Sub Answer(ParamArray answers() As Object)
        Dim queue As New Queue(Of Object)(answers)
        Dim last As Form = Nothing
        Dim t As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               Dim f As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Modal AndAlso x IsNot last)
                               If f Is Nothing Then Return
                               last = f
                               Dim a As Object = queue.Dequeue()
                               If queue.Count = 0 Then t.Dispose()
                               If TypeOf a Is DialogResult Then
                                   Shown.Add(CStr(Field(f, "msgbox_text")))
                                   f.DialogResult = CType(a, DialogResult)
                               Else
                                   f.Controls.OfType(Of ComboBox).Last(Function(c) c.GetType Is GetType(ComboBox)).Text = CStr(a)
                                   f.Controls.OfType(Of Button).First(Function(b) b.Text = "Save" OrElse b.Text = "Open").PerformClick()
                               End If
                           End Sub
        t.Start()
    End Sub

    ''' <summary>A driver connected to the unit at that address, with its data read.</summary>
    Public Function Connect(Optional ip As String = UNIT_IP) As NEO240EN
        Dim neo As New NEO240EN
        neo.foConnect(ip, 60000, False)
        Assert.True(Pump(Function() neo.OnDate()), "no answer from " & ip)
        Return neo
    End Function

    ''' <summary>A driver connected to the unit, after a factory reset of the unit.</summary>
    Public Function FreshUnit(Optional ip As String = UNIT_IP) As NEO240EN
        Dim neo As NEO240EN = Connect(ip)
        neo.foSetFactoryReset(False)
        Assert.True(Pump(Function() neo.OnDate()))
        Return neo
    End Function

    ''' <summary>Downloads one of the unit's logs into the temp folder, under the local name given.</summary>
    Public Function Download(logName As String, localName As String) As String
        Dim local As String = IO.Path.Combine(IO.Path.GetTempPath, localName)
        IO.File.Delete(local)
        Dim neo As NEO240EN = Connect()
        neo.foUdpFileReadFromETXSD(logName, IO.Path.GetTempPath, local)
        Assert.True(Pump(Function() IO.File.Exists(local)))
        neo.pClose()
        Return local
    End Function

    ''' <summary>A private field of a window (its device object, flags, lists).</summary>
    Public Function Field(target As Object, name As String) As Object
        Dim t As Type = target.GetType
        While t IsNot Nothing
            Dim f As FieldInfo = t.GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
            If f IsNot Nothing Then Return f.GetValue(target)
            t = t.BaseType
        End While
        Throw New MissingFieldException(target.GetType.Name, name)
    End Function

    ''' <summary>Calls a private method of a window (a handler the program wires).</summary>
    Public Function Invoke(target As Object, name As String, ParamArray args() As Object) As Object
        Return target.GetType.GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(target, args)
    End Function

End Module
