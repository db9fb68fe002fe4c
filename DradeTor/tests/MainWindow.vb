Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The program, started once for the whole test run through its own entry point on a UI thread of
''' its own (as its users start it), and the ways to run test code on that thread.
''' </summary>
Public NotInheritable Class MainWindow
    Private Shared ReadOnly gate As New Object()
    Private Shared _form As DradeTor.FrmMain

    Public Shared ReadOnly Property Form As DradeTor.FrmMain
        Get
            SyncLock gate
                If _form Is Nothing Then Start()
            End SyncLock
            Return _form
        End Get
    End Property

    Private Shared Sub Start()
        Dim ui As New Thread(Sub() Assembly.Load("DradeTor").EntryPoint.Invoke(Nothing, {New String() {}}))
        ui.SetApartmentState(ApartmentState.STA)
        ui.IsBackground = True
        ui.Start()
        Dim deadline = Date.Now.AddSeconds(90)
        Do While Date.Now < deadline
            Thread.Sleep(200)
            _form = Application.OpenForms.OfType(Of DradeTor.FrmMain)().FirstOrDefault()
            ' Until its handle belongs to the UI thread, Mono runs Invoke on the caller's thread.
            If _form IsNot Nothing AndAlso _form.InvokeRequired AndAlso CBool(_form.Invoke(Function() _form.Visible)) Then Exit Do
        Loop
        If _form Is Nothing Then Throw New TimeoutException("the main window did not open")
    End Sub

    ''' <summary>Runs the code on the program's UI thread and returns its result.</summary>
    Public Shared Function Run(Of T)(code As Func(Of T)) As T
        Return DirectCast(Form.Invoke(code), T)
    End Function

    Public Shared Sub Run(code As Action)
        Form.Invoke(code)
    End Sub

    ''' <summary>The open windows, read on the UI thread: the list changes there and is not safe to read from another.</summary>
    Public Shared Function OpenForms() As List(Of Form)
        Return Run(Function() Application.OpenForms.Cast(Of Form)().ToList())
    End Function

    ''' <summary>
    ''' Runs the code on the UI thread and answers each modal dialog it opens (message boxes too)
    ''' with the given result; returns the captions of the dialogs answered.
    ''' </summary>
    Public Shared Function RunAnswering(code As Action, Optional answer As DialogResult = DialogResult.OK) As List(Of String)
        Dim answered As New List(Of String)
        Dim pending = Form.BeginInvoke(code)
        Do Until pending.IsCompleted
            Thread.Sleep(100)
            For Each dialog In OpenForms()
                If dialog Is _form Then Continue For
                Dim d = dialog
                Try
                    If CBool(d.Invoke(Function() d.Visible AndAlso d.Modal)) Then
                        answered.Add(CStr(d.Invoke(Function() d.Text)))
                        d.Invoke(Sub() d.DialogResult = answer)
                    End If
                Catch ex As ObjectDisposedException
                End Try
            Next
        Loop
        Form.EndInvoke(pending)
        Return answered
    End Function
End Class
