Imports System.Reflection
Imports System.Threading

<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The running program, begun behind its licence and trial check: frmMain's default instance,
''' the one AppSettings calls, set up by Load's own code after the check (LoadData). Every call
''' runs on one UI thread with a message loop, as the program's calls do.
''' </summary>
Friend Module Program
    Private myUi As Form
    Private myMain As UKFields.frmMain

    ''' <summary>Runs the action on the UI thread and passes on what it throws.</summary>
    Sub OnUi(ByVal action As Action)
        If myUi Is Nothing Then
            Dim ready As New ManualResetEvent(False)
            Dim t As New Thread(Sub()
                                    myUi = New Form
                                    Dim h As IntPtr = myUi.Handle
                                    ready.Set()
                                    Application.Run()
                                End Sub)
            t.SetApartmentState(ApartmentState.STA)
            t.IsBackground = True
            t.Start()
            ready.WaitOne()
        End If
        Dim failure As Exception = Nothing
        myUi.Invoke(New MethodInvoker(Sub()
                                          Try
                                              action()
                                          Catch ex As Exception
                                              failure = ex
                                          End Try
                                      End Sub))
        If failure IsNot Nothing Then Throw New InvalidOperationException(failure.ToString(), failure)
    End Sub

    ''' <summary>The main form after Load's work behind the licence check; made once.</summary>
    Function Main() As UKFields.frmMain
        If myMain Is Nothing Then
            OnUi(Sub()
                     myMain = UKFields.My.MyProject.Forms.frmMain
                     Dim h As IntPtr = myMain.Handle
                     Run(myMain, "LoadData")
                 End Sub)
        End If
        Return myMain
    End Function

    ''' <summary>Calls a member of the program by name, private ones included.</summary>
    Function Run(ByVal target As Object, ByVal name As String, ByVal ParamArray args() As Object) As Object
        Dim m As MethodInfo = target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
        Try
            Return m.Invoke(target, args)
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

    ''' <summary>Reads a field of the program by name, private and WithEvents ones included.</summary>
    Function Field(ByVal target As Object, ByVal name As String) As Object
        Const Any As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic
        Dim p As PropertyInfo = target.GetType().GetProperty(name, Any)
        If p IsNot Nothing Then Return p.GetValue(target, Nothing)
        Return target.GetType().GetField(name, Any).GetValue(target)
    End Function

    ''' <summary>
    ''' Runs the action on the UI thread and answers each dialog it opens with OK, as a user
    ''' would; the texts of the dialogs are returned.
    ''' </summary>
    Function Answering(ByVal action As Action) As List(Of String)
        Dim said As New List(Of String)
        OnUi(Sub()
                 Dim answer As New System.Windows.Forms.Timer With {.Interval = 200}
                 AddHandler answer.Tick, Sub()
                                             For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                                 If f.Modal Then
                                                     said.Add(String.Join(" ", AllText(f)))
                                                     f.DialogResult = DialogResult.OK
                                                 End If
                                             Next
                                         End Sub
                 answer.Start()
                 Try
                     action()
                 Finally
                     answer.Stop()
                 End Try
             End Sub)
        Return said
    End Function

    Private Iterator Function AllText(ByVal c As Control) As IEnumerable(Of String)
        If c.Text <> "" Then Yield c.Text
        For Each child As Control In c.Controls
            For Each t As String In AllText(child)
                Yield t
            Next
        Next
    End Function
End Module
