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
                     ' Every control gets its window, as on the shown form: Mono's tree, for one,
                     ' raises AfterSelect only once it has one.
                     MakeWindows(myMain)
                     Run(myMain, "LoadData")
                 End Sub)
        End If
        Return myMain
    End Function

    Private Sub MakeWindows(ByVal c As Control)
        Dim h As IntPtr = c.Handle
        For Each child As Control In c.Controls
            MakeWindows(child)
        Next
    End Sub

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
    ''' would; the texts of the dialogs are returned. Given an entry, a file dialog is given it as
    ''' its file name and saved, and a prompt (InputBox) has it typed in.
    ''' </summary>
    Function Answering(ByVal action As Action, Optional ByVal entry As String = Nothing) As List(Of String)
        Dim said As New List(Of String)
        OnUi(Sub()
                 Dim answer As New System.Windows.Forms.Timer With {.Interval = 200}
                 AddHandler answer.Tick, Sub()
                                             For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                                 If f.Modal Then
                                                     said.Add(String.Join(" ", AllText(f)))
                                                     Dim save As Button = AllControls(f).OfType(Of Button).FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Save")
                                                     Dim prompt As TextBox = AllControls(f).OfType(Of TextBox).FirstOrDefault()
                                                     If entry IsNot Nothing AndAlso save IsNot Nothing Then
                                                         ' A file dialog: the name goes into its editable name box, then Save.
                                                         AllControls(f).OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = entry
                                                         save.PerformClick()
                                                     Else
                                                         If entry IsNot Nothing AndAlso prompt IsNot Nothing Then prompt.Text = entry
                                                         f.DialogResult = DialogResult.OK
                                                     End If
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

    ''' <summary>The program's saved settings (My.Settings), read and set by name.</summary>
    Function Settings() As System.Configuration.ApplicationSettingsBase
        Dim t As Type = GetType(UKFields.frmMain).Assembly.GetType("UKFields.My.MySettings")
        Return t.GetProperty("Default", BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic).GetValue(Nothing, Nothing)
    End Function

    Private Iterator Function AllControls(ByVal c As Control) As IEnumerable(Of Control)
        For Each child As Control In c.Controls
            Yield child
            For Each grand As Control In AllControls(child)
                Yield grand
            Next
        Next
    End Function

    ''' <summary>Selects a field in the tree by its name; AfterSelect runs even when it was selected already.</summary>
    Sub ChooseField(ByVal name As String)
        OnUi(Sub()
                 Dim tree As TreeView = Field(Main(), "FieldView")
                 Dim node As TreeNode = AllNodes(tree.Nodes).First(Function(n) String.Equals(n.Text, name, StringComparison.OrdinalIgnoreCase))
                 If tree.SelectedNode Is node Then tree.SelectedNode = node.Parent
                 tree.SelectedNode = node
             End Sub)
    End Sub

    Private Iterator Function AllNodes(ByVal nodes As TreeNodeCollection) As IEnumerable(Of TreeNode)
        For Each n As TreeNode In nodes
            Yield n
            For Each m As TreeNode In AllNodes(n.Nodes)
                Yield m
            Next
        Next
    End Function

    ''' <summary>
    ''' Clicks, as the mouse would, the first point of the named series drawn in the pixel column at
    ''' that fraction of the chart's width (or the next column that has one); returns its index.
    ''' </summary>
    Function Pick(ByVal chart As Dundas.Charting.WinControl.Chart, ByVal series As String, ByVal fraction As Double) As Integer
        For x As Integer = CInt(chart.Width * fraction) To chart.Width - 1
            For y As Integer = 0 To chart.Height - 1
                Dim hit As Dundas.Charting.WinControl.HitTestResult = chart.HitTest(x, y)
                If hit.ChartElementType = Dundas.Charting.WinControl.ChartElementType.DataPoint AndAlso hit.Series.Name = series Then
                    Run(chart, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, x, y, 0))
                    Return hit.PointIndex
                End If
            Next
        Next
        Throw New InvalidOperationException("No point of " & series & " drawn right of " & fraction)
    End Function

    Private Iterator Function AllText(ByVal c As Control) As IEnumerable(Of String)
        If c.Text <> "" Then Yield c.Text
        ' Mono's message box draws its message itself rather than in a child control.
        Dim message As FieldInfo = c.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
        If message IsNot Nothing Then Yield CStr(message.GetValue(c))
        For Each child As Control In c.Controls
            For Each t As String In AllText(child)
                Yield t
            Next
        Next
    End Function
End Module
