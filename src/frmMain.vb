' Hosts the main ribbon window. On Load it checks for a license file: if present, the license is
' validated, otherwise a registry-based trial check runs, and either check may request Close.
' LoadData then runs in both cases: it fills the chart and prediction option lists, opens the
' Access database, builds its tables and the fields tree, and binds an AppSettings object to the
' property grid. Selecting a tree node stores the node text and passes it to Query. The
' module-level arrays and flags hold selected chart points, fitted curves and regression terms
' shared by the charting and prediction code.
Partial Class frmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Friend WithEvents chartCumulative As Dundas.Charting.WinControl.Chart
    Friend WithEvents cboConvertTime As System.Windows.Forms.ComboBox
    Friend WithEvents cboPInitValueOil As System.Windows.Forms.ComboBox
    Friend WithEvents cboPInitValueWOR As System.Windows.Forms.ComboBox
    Friend WithEvents cboPInitValueWatercut As System.Windows.Forms.ComboBox
    Friend WithEvents cboPInitValueOilcut As System.Windows.Forms.ComboBox
    Friend WithEvents cboPInitValueGas As System.Windows.Forms.ComboBox
    Friend WithEvents cboPInitRateGas As System.Windows.Forms.ComboBox
    Friend WithEvents cboPDeclineGas As System.Windows.Forms.ComboBox
    Friend WithEvents cboPInitRateOil As System.Windows.Forms.ComboBox
    Friend WithEvents cboPDeclineOil As System.Windows.Forms.ComboBox
    Friend WithEvents ImageList3 As System.Windows.Forms.ImageList
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents btnScreenCapture As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents ExitButton As C1.Win.C1Ribbon.RibbonButton
    Private WithEvents FieldView As System.Windows.Forms.TreeView
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents NavigationPane1 As DevComponents.DotNetBar.NavigationPane
    Friend WithEvents NavigationPanePanel1 As DevComponents.DotNetBar.NavigationPanePanel
    Friend WithEvents btnItemTreeView As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents NavigationPanePanel2 As DevComponents.DotNetBar.NavigationPanePanel
    Friend WithEvents AdvPropertyGrid1 As DevComponents.DotNetBar.AdvPropertyGrid
    Friend WithEvents btnItemOptions As DevComponents.DotNetBar.ButtonItem

#Region " Module Wide Variables "
    'works with SQL 2000 and Access
    Dim cn As OleDb.OleDbConnection
    ''' <summary>
    ''' Resolved against the startup folder; whether this file exists decides between the license
    ''' path and the trial path in Load.
    ''' </summary>
    Dim myLicenseFile As String = Application.StartupPath & "\License.dat"

    'Optimisation Parameters - Can be altered within Options Window
    Dim ItsThere As Boolean
    Dim SelectedFieldName As String 'Used to store name of selected field from treeview
    ''' <summary>
    ''' VB array bounds are inclusive, so SumSqTrace below has 10001 slots, indexes 0 to 10000,
    ''' matching this default count.
    ''' </summary>
    Dim NIters As Integer = 10000
    Dim FitTolerance As Double = 0.0001
    Dim Params(20) As Double '21 Parameters for the predictive function of Q with T
    Dim SumSqTrace(10000) As Double 'Used in Optimise Function

    Dim Np As Double 'Cumulative Production. 

    'Selection Data Manipulation
    'For Rate Production v's Time / Cumulative predictions / decline curves
    Dim SelectPoints1a As Boolean = False 'When true x,y co-ordinates will be stored into array
    ''' <summary>
    ''' Bounds (2, 3) give 3 by 4 arrays; SelectT, SelectQ and SelectNp share that shape.
    ''' </summary>
    Dim SelectT(2, 3) As Date 'Selected x co-ordinates / Time / Date
    Dim SelectQ(2, 3) As Double 'Selected y co-ordinates / Production Value
    Dim SelectNp(2, 3) As Double 'Cumulative Production Data
    Dim SelectPoints1b As Boolean = False 'Get first value only for tolerance test (single point not rectangle)

    ''' <summary>
    ''' Upper bound 101 gives 102 entries in each fit array.
    ''' </summary>
    Dim fitTime(101) As Date
    Dim fitRate(101) As Double
    ''' <summary>
    ''' Starting at -1, which is not a valid list index.
    ''' </summary>
    Dim PredQpiOil As Integer = -1
    Dim PredQpiGas As Integer = -1
    Dim PredCum1Qi As Integer = -1
    Dim PredCum2Qi As Integer = -1
    Dim PredCum3Qi As Integer = -1
    Dim PredCum4Qi As Integer = -1
    Dim PredCum5Qi As Integer = -1

    'Used in Cumulative Prediction
    Dim SelectPoints2a As Boolean = False 'When true x,y co-ordinates will be stored into array
    Dim SelectPoints2b As Boolean = False 'Get first value only for tolerance test (single point not rectangle)
    Dim SelectPoints2c As Boolean = False
    Dim SelectPoints2d As Boolean = False
    Dim SelectPoints2e As Boolean = False
    ''' <summary>
    ''' Rows 0 to 5 give six rows of four values each.
    ''' </summary>
    Dim SelectCumY(5, 3) As Double
    Dim SelectCumX(5, 3) As Double
    'Potential Bug Problem: The SelectCumY & SelectCumX arrays hold all the data for the last cumulative function. 
    'Therefore, if the multiple holds are used incorrectly it is possible to end up with duplicate value or unwanted values getting into the arrays

    Dim RegressLogY(5) As Boolean
    Dim cIntercept(5) As Double
    Dim mGradient(5) As Double
    Dim fitY(101) As Double
    Dim fitX(101) As Double

    Dim CalcRateOil As Boolean = False 'Stop collecting data unless only wanted
    Dim CalcRateGas As Boolean = False 'Stop collecting data unless only wanted

    Dim CalcCumOil As Boolean = False 'Stop collecting data unless only wanted
    Dim CalcCumGas As Boolean = False 'Stop collecting data unless only wanted
    Dim CalcCumOilcut As Boolean = False 'Stop collecting data unless only wanted
    Dim CalcCumWatercut As Boolean = False 'Stop collecting data unless only wanted
    Dim CalcCumWOR As Boolean = False 'Stop collecting data unless only wanted

#End Region

    ''' <summary>
    ''' InitializeComponent creates the WithEvents controls declared above, so nothing may touch
    ''' them before this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

#Region " Selecting Line from Fields Treeview "

    Private Sub FieldView_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles FieldView.AfterSelect

        ' The node's display text, not a key, is what Query receives, so nodes with the same text
        ' lead to the same query.
        SelectedFieldName = e.Node.Text
        Query(SelectedFieldName)

    End Sub

#End Region

#Region " License Validation "

    ''' <summary>
    ''' LicenseXMLNodeValues fills five shared variables from the license file. The license passes
    ''' only if the encrypted concatenation matches the stored key, LICENSEID and VERSIONID are
    ''' non-empty, and PRODUCTID starts with "555" and is exactly 12 characters long. VERSIONID must
    ''' also convert to an integer equal to VERSIONNumber. Any failure, including an exception,
    ''' shows a message and closes the form.
    ''' </summary>
    Private Sub Check_Lic()
        Dim myLic As String
        Dim myLicEncrypt As String
        Dim myLicValid As Boolean = False
        Try
            LicenseXMLNodeValues(myLicenseFile, LICENSEDTO, COMPANY, PRODUCTID, VERSIONID, LICENSEID)
            If LICENSEDTO = vbNullString Or _
                    COMPANY = vbNullString Or _
                    PRODUCTID = vbNullString Or _
                    VERSIONID = vbNullString Or _
                    LICENSEID = vbNullString Then
                myLicValid = False
            End If
            ' These two lines drop the first and last character, so "xABCx" becomes "ABC". For an
            ' empty value, Right gets length -1 and throws; for a one-character value, Left does.
            ' The Catch handles both.
            LICENSEID = Microsoft.VisualBasic.Right(LICENSEID, Len(LICENSEID) - 1)
            LICENSEID = Microsoft.VisualBasic.Left(LICENSEID, Len(LICENSEID) - 1)
            ' The stored key can match only if these four values are encrypted in exactly this
            ' order.
            myLic = COMPANY & PRODUCTID & LICENSEDTO & VERSIONID
            myLicEncrypt = EnigmaEncrypt(myLic)
            If LICENSEID = myLicEncrypt And LICENSEID <> vbNullString And VERSIONID <> vbNullString And Microsoft.VisualBasic.Left(PRODUCTID, 3) = "555" Then
                myLicValid = True
            End If
            ' Applied after the match test, so a wrong length overrides a matching key.
            If Len(PRODUCTID) <> 12 Then myLicValid = False
            If Not myLicValid Then
                MsgBox("Invalid License information found in License.dat file." & vbCrLf & vbCrLf & _
                        "If you have obtained the License Key legally" & vbCrLf & _
                        "then please contact your customer support at : " & vbCrLf & vbCrLf & _
                        "http://www.fieldsoftware.example", MsgBoxStyle.Critical, "License Validation Failed")
                'Terminate app
                Me.Close()
            ElseIf CInt(VERSIONID) <> VERSIONNumber Then
                ' Reached only when every other test passed; a non-numeric VERSIONID makes CInt
                ' throw, which lands in the Catch.
                MsgBox("Product Version Numbers do not agree in License.dat file." & vbCrLf & vbCrLf & _
                            "If you have obtained the License Key legally" & vbCrLf & _
                            "then please contact your customer support at : " & vbCrLf & vbCrLf & _
                            "http://www.fieldsoftware.example", MsgBoxStyle.Critical, "License Validation Failed")
                'Terminate app
                Me.Close()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' On the first run it writes the start day, a run count and encrypted copies of both to the
    ''' registry. On each run it reads them back, cross-checks them, uses up one run, works out the
    ''' days left, shows the splash, then saves the new values. It closes when runs or days reach
    ''' zero.
    ''' </summary>
    Private Sub Check_Trial()
        Dim TrialED As Integer
        Dim TrialPD As String
        Dim TrialKey As String
        Dim key As Object
        Dim TrialCount As Integer
        Dim TrialKeyD As String
        Dim TrialDate As Integer
        Dim TrialNoDays As Integer
        Dim TrialTest As Integer

        Dim ttime As Integer
        Dim InTime As Integer

        Dim EncRead As String
        Dim DecRead As Integer

        Dim TrialNoDaysString As String
        Dim TrialCountString As String
        Dim kyss As String

        Try

            ' Both values must stay under 100: they are later stored as two-digit fields inside
            ' one encrypted string.
            ttime = 30 'Number of days of free trial
            InTime = 10 'Number of times to run free trial
            Dim Command As String
            ' A missing key or value yields Nothing, which VB string comparison treats as equal to
            ' vbNullString, so this branch marks a first run.
            Command = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Adobe\Reader\PSSFLD", "XCheck", Nothing)

            If Command = vbNullString Then
                Dim today As Date = Now
                Dim theOADate As Double
                theOADate = today.ToOADate
                ' CInt rounds the OLE Automation day number to the nearest integer, so 45000.6
                ' becomes 45001.
                Dim TTT As Integer = CInt(theOADate)
                ' TTT sits at index 3, after a three-character prefix; the later Substring(3, 5)
                ' recovers it only while it has exactly five digits.
                Dim crypt As String = EnigmaEncrypt("PSL" & TTT & "UKFields")
                ' Concatenates to "3010": two digits for days, then two for runs.
                kyss = EnigmaEncrypt(ttime.ToString & InTime.ToString)
                My.Computer.Registry.CurrentUser.CreateSubKey("Software\SollaBex\UKFields")
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SollaBex\UKFields", "TrialStart", CStr(TTT), Microsoft.Win32.RegistryValueKind.String)
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SollaBex\UKFields", "TrialCount", CStr(InTime), Microsoft.Win32.RegistryValueKind.String)
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SollaBex\UKFields", "TrialPassword", crypt, Microsoft.Win32.RegistryValueKind.String)
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SollaBex\UKFields", "TrialCheck", kyss, Microsoft.Win32.RegistryValueKind.String)
                ' The start day is also kept encrypted in a second key, and is compared against
                ' TrialStart further down.
                Dim XCode As String = EnigmaEncrypt(CStr(TTT))
                My.Computer.Registry.CurrentUser.CreateSubKey("Software\Adobe\Reader\PSSFLD")
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Adobe\Reader\PSSFLD", "XCheck", XCode, Microsoft.Win32.RegistryValueKind.String)
            End If

            'Ok well put the date stuff in here.

            TrialED = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SollaBex\UKFields", "TrialStart", Nothing)

            TrialPD = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SollaBex\UKFields", "TrialPassword", Nothing)

            TrialKey = EnigmaDecrypt(TrialPD)

            ' Takes the five characters after the prefix, giving the start day as written on the
            ' first run.
            TrialKeyD = TrialKey.Substring(3, 5)

            ' Me.Close does not leave this Sub, so the later checks and registry writes still run
            ' after any failed test.
            If TrialED <> CInt(TrialKeyD) Then
                MsgBox("Trial parameters have been manually modified. Therefore I'm Exiting !!!")
                Me.Close()
            End If

            ' Stored as a string and converted implicitly to Integer on assignment.
            TrialCount = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SollaBex\UKFields", "TrialCount", Nothing)

            ' Uses up one run and never goes below zero. On the first run 10 becomes 9.
            If TrialCount > 0 Then
                TrialCount = TrialCount - 1
            Else : TrialCount = 0
            End If

            ' Day the trial ends: start day plus 30.
            TrialDate = CInt(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SollaBex\UKFields", "TrialStart", Nothing)) + ttime

            TrialNoDays = TrialDate - CInt(Now.ToOADate)

            ' Days left, clamped at zero. A start of 45000 checked on day 45012 gives 45030 -
            ' 45012 = 18.
            If ((TrialDate - CInt(Now.ToOADate)) > 0) Then
                TrialNoDays = TrialDate - CInt(Now.ToOADate)
            Else : TrialNoDays = 0
            End If

            Dim EncString As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SollaBex\UKFields", "TrialCheck", Nothing)

            ' Holds four characters saved on the last run: two for days left, then two for runs
            ' left.
            EncRead = EnigmaDecrypt(EncString)

            Dim EncRead2 As Integer = EnigmaDecrypt(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Adobe\Reader\PSSFLD", "XCheck", Nothing))

            ' Days left as saved last run; if this run computes more, the count has grown since
            ' then, which is rejected.
            DecRead = CInt(EncRead.Substring(0, 2))

            TrialTest = CInt(EncRead.Substring(2, 2))

            If DecRead < TrialNoDays Then
                MsgBox("Trial parameters have been manually modified. Therefore I'm Exiting !!!")
                Me.Close()
            End If

            ' Saved runs must be at least this run's decremented count. On the first run the saved
            ' value is 10 and the new count is 9.
            If TrialTest < TrialCount Then
                MsgBox("Trial parameters have been manually modified. Therefore I'm Exiting !!!")
                Me.Close()
            End If

            ' The day number read from the second key must equal TrialStart.
            If EncRead2 <> TrialED Then
                MsgBox("Trial parameters have been manually modified. Therefore I'm Exiting !!!")
                Me.Close()
            End If

            ' The splash shows the remaining runs and days. Its dialog result is not acted on.
            Dim myfrm As New frmSplash

            'Display Trial Details

            myfrm.txtNoTrials.Text = TrialCount.ToString
            myfrm.txtNoDays.Text = TrialNoDays.ToString

            'Dialog

            If myfrm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            End If

            ' Padding to two digits keeps Substring(0, 2) and Substring(2, 2) aligned next time: 9
            ' days and 5 runs save as "0905".
            If TrialNoDays < 10 Then
                TrialNoDaysString = "0" & TrialNoDays.ToString
            Else : TrialNoDaysString = TrialNoDays.ToString
            End If

            If TrialCount < 10 Then
                TrialCountString = "0" & TrialCount.ToString
            Else : TrialCountString = TrialCount.ToString
            End If


            kyss = EnigmaEncrypt(TrialNoDaysString & TrialCountString)
            ' Opened writable; key is typed Object, so the SetValue calls are late-bound.
            key = My.Computer.Registry.CurrentUser.OpenSubKey("Software\SollaBex\UKFields", True)
            key.SetValue("TrialCheck", kyss, Microsoft.Win32.RegistryValueKind.String)
            key.SetValue("TrialCount", TrialCount.ToString, Microsoft.Win32.RegistryValueKind.String)
            ' The run that brings the count to zero is saved and then closed, so a count starting
            ' at 10 allows nine full runs.
            If TrialCount <= 0 Or TrialNoDays <= 0 Then
                Me.Close()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
            Me.Close()
        End Try
    End Sub

    Private Sub frmUKFields_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The license check runs when the file exists; otherwise the trial check runs. LoadData
        ' follows either way, even after Close was requested.
        ItsThere = FileExists(myLicenseFile)
        If ItsThere = True Then
            'call license validation sub
            Check_Lic()
        Else
            MsgBox("Could not find license.dat file, therefore checking Trial parameters")
            'Call sub to check thrial parameters 
            Check_Trial()
        End If
        LoadData()
    End Sub

    ''' <summary>
    ''' What Load does once the licence or trial check has run: charts, lists, grids, the
    ''' database tables, the fields tree and the options grid.
    ''' </summary>
    Private Sub LoadData()
        Dim myAppSettings As AppSettings
        Dim myFile As String
        Try
            Init_ResultBox()

            ' Saved font settings are read before the chart setup calls that follow.
            AxisFont = My.Settings.AxisFont
            AxisFontSize = My.Settings.AxisFontSize
            LegendFont = My.Settings.LegendFont
            LegendFontSize = My.Settings.LegendFontSize
            InitChartOptions()
            InitChartSettings(chartTime)
            InitChartSettings(chartCumulative)
            InitChartSettings(chartPrediction)

            InitChartTime()
            InitChartCumulative()
            InitChartPrediction()

            ' Each entry's SelectedIndex is its position here, from Oil Production at 0 to Water
            ' Injection at 4.
            With Me.cboChartTime
                .Items.Add("Oil Production")
                .Items.Add("Gas Production")
                .Items.Add("Water Production")
                .Items.Add("Liquids Production")
                .Items.Add("Water Injection")

                .SelectedIndex = 0
            End With

            ' Same first four entries as the time chart list without Water Injection, so indexes 0
            ' to 3 agree between the two.
            With cboChartPred
                .Items.Add("Oil Production")
                .Items.Add("Gas Production")
                .Items.Add("Water Production")
                .Items.Add("Liquids Production")
                .SelectedIndex = 0
            End With

            With cboChartCumulative
                .Items.Add("Oil Rate")
                .Items.Add("Gas Rate")
                .Items.Add("Oilcut")
                .Items.Add("Watercut")
                .Items.Add("Water Oil Ratio")
                .Items.Add("Watercut v's Np/N")
                .SelectedIndex = 0
            End With

            With cboPredQpi
                .Items.Add("Use decline trend")
                .Items.Add("Use last rate")
                .SelectedIndex = 0
            End With

            With cboInitial
                .Items.Add("Use decline trend")
                .Items.Add("Use last value")
                .SelectedIndex = 0
            End With

            With cboConvertTime
                .Items.Add("Link to Oil Rate v's Time Prediction")
                .Items.Add("Link to Oil Rate v's Cumulative Prediction")
                .Items.Add("Input Constant Liquid Rate Value")
                .SelectedIndex = 0
            End With

            ' Oil and gas decline lists use the same order: 0 Exponential, 1 Harmonic, 2
            ' Hyperbolic.
            With Me.cboPDeclineOil
                .Items.Add("Exponential")
                .Items.Add("Harmonic")
                .Items.Add("Hyperbolic")
                .SelectedIndex = 0
            End With

            With Me.cboPDeclineGas
                .Items.Add("Exponential")
                .Items.Add("Harmonic")
                .Items.Add("Hyperbolic")
                .SelectedIndex = 0
            End With

            ' Every "Use decline trend / Use last ..." list puts the trend choice at index 0 and
            ' selects it by default.
            With Me.cboPInitRateOil
                .Items.Add("Use decline trend")
                .Items.Add("Use last rate")
                .SelectedIndex = 0
            End With
            With Me.cboPInitRateGas
                .Items.Add("Use decline trend")
                .Items.Add("Use last rate")
                .SelectedIndex = 0
            End With
            With Me.cboPInitValueOil
                .Items.Add("Use decline trend")
                .Items.Add("Use last value")
                .SelectedIndex = 0
            End With
            With Me.cboPInitValueGas
                .Items.Add("Use decline trend")
                .Items.Add("Use last value")
                .SelectedIndex = 0
            End With
            With Me.cboPInitValueOilcut
                .Items.Add("Use decline trend")
                .Items.Add("Use last value")
                .SelectedIndex = 0
            End With
            With Me.cboPInitValueWatercut
                .Items.Add("Use decline trend")
                .Items.Add("Use last value")
                .SelectedIndex = 0
            End With
            With Me.cboPInitValueWOR
                .Items.Add("Use decline trend")
                .Items.Add("Use last value")
                .SelectedIndex = 0
            End With

            ' Units and tree sort order are read before the grids and the tree are built below.
            UKFieldsUnits = My.Settings.UKFieldsUnits
            TreeSortType = My.Settings.TreeSortType

            Init_GridImport()
            Init_GridPrediction()

            ' The database file is expected beside the executable, and the connection is opened
            ' before the table builders run.
            myFile = Application.StartupPath & "\UKFields.mdb"
            cn = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;" & _
                "Data Source=" & myFile & ";Jet OLEDB:Database Password=YOUR_DATABASE_PASSWORD;")
            cn.Open()

            'Make changes here
            MakeParentTable()
            MakeReservoirAgeTable()
            MakeLocationTable()
            MakeQuadrantTable()
            MakeFieldTypeTable()
            MakeMonthlyTable()
            MakeWellSummaryTable()

            ' Built only after the table builders run, while the connection is still open.
            Update_Treeview()

            ' The property grid edits this new AppSettings instance directly.
            myAppSettings = New AppSettings
            Me.AdvPropertyGrid1.SelectedObject = myAppSettings
        Catch ex As Exception
            MessageBox.Show(ex.Message, APP_NAME)
        End Try
        ' Placed after the Try, so the connection closes whether or not the loading steps fail.
        cn.Close()
    End Sub

#End Region

End Class
