Imports System.Xml
Imports Dundas.Charting.WinControl


Module Shared_Variables

#Region "Version Variables"
    'Version Number
    Public VERSIONNumber As Integer = 1
    ''' <summary>
    ''' The upper year is formatted from the clock when the module initialises, so the string ends
    ''' in the year the program is run.
    ''' </summary>
    Public CopyRightString As String = "Copyright © 2005-" & Format(Now, "yyyy") & " Contoso Reservoir Software Inc.  All rights reserved."
#End Region

#Region "Saving Variables"

    ''' <summary>
    ''' The settings file sits in the executable's startup folder, so its location follows where the
    ''' program is installed rather than the current working directory.
    ''' </summary>
    Public mySaveFile As New INIHandler.INI(Application.StartupPath & "\UKFields.ini")
    Public APP_NAME As String = "UKFields"

#End Region

#Region "Treeview Variables"
    'Variable to store treeview sort type
    Public TreeSortType As Integer = 1 '0 by API '1 by Xrefno '2 by WellName
    Public UKFieldsUnits As Integer = 0

#End Region

#Region "License Variables"

    ''' <summary>
    ''' These stay Nothing until assigned elsewhere; LicenseXMLNodeValues can fill them when they
    ''' are passed to it ByRef.
    ''' </summary>
    Public LICENSEDTO As String
    Public COMPANY As String
    Public PRODUCTID As String
    Public VERSIONID As String
    Public LICENSEID As String

#End Region

#Region "Graph Variables"

    Public SetResultColor As System.Drawing.Color

    'Variables for Select Chart
    Public SelectMarkerOilRate As Integer
    Public SelectMarkerGasRate As Integer
    Public SelectMarkerWaterRate As Integer
    Public SelectMarkerLiquidRate As Integer
    Public SelectMarkerWatInjRate As Integer
    Public SelectMarkerOilCum As Integer
    Public SelectMarkerGasCum As Integer
    Public SelectMarkerWaterCum As Integer
    Public SelectMarkerLiquidCum As Integer
    Public SelectMarkerWatInjCum As Integer
    Public SelectMarkerOilcut As Integer
    Public SelectMarkerWatercut As Integer
    Public SelectMarkerWOR As Integer
    Public SelectMarkerGOR As Integer
    Public SelectMarkerCGR As Integer
    Public SelectMarkerWGR As Integer
    Public SelectMarkerRegression As Integer
    Public SelectColorRegression As System.Drawing.Color
    Public SelectColorOilRate As System.Drawing.Color
    Public SelectColorGasRate As System.Drawing.Color
    Public SelectColorWaterRate As System.Drawing.Color
    Public SelectColorLiquidRate As System.Drawing.Color
    Public SelectColorWatInjRate As System.Drawing.Color
    Public SelectColorOilCum As System.Drawing.Color
    Public SelectColorGasCum As System.Drawing.Color
    Public SelectColorWaterCum As System.Drawing.Color
    Public SelectColorLiquidCum As System.Drawing.Color
    Public SelectColorWatInjCum As System.Drawing.Color
    Public SelectColorOilcut As System.Drawing.Color
    Public SelectColorWatercut As System.Drawing.Color
    Public SelectColorWOR As System.Drawing.Color
    Public SelectColorGOR As System.Drawing.Color
    Public SelectColorCGR As System.Drawing.Color
    Public SelectColorWGR As System.Drawing.Color
    Public SeriesShadowOffset As Integer

    Public Const feettometre As Double = 0.3048
    Public Const metretofeet As Double = 1 / feettometre
    Public Const psitobar As Double = 0.06894747
    Public Const bartopsi As Double = 1 / psitobar
    ''' <summary>
    ''' Evaluated in Double and stored as Decimal, about 10.764 square feet per square metre.
    ''' </summary>
    Public Const metre2tofeet2 As Decimal = metretofeet * metretofeet
    Public Const feet2tometre2 As Decimal = 1 / metre2tofeet2
    ''' <summary>
    ''' 4840 square yards per acre times 9 square feet per square yard gives 43,560 square feet, and
    ''' times 640 acres per square mile gives 27,878,400.
    ''' </summary>
    Public Const acrestofeet2 As Decimal = 4840 * 9
    Public Const miles2tofeet2 As Decimal = acrestofeet2 * 640
    Public Const metre3tobbl As Decimal = 6.2898104115282
    Public Const bbltometre3 As Decimal = 1 / metre3tobbl
    ''' <summary>
    ''' One cubic foot is 0.028316847 cubic metres, so this is about 35.31 cubic feet per cubic
    ''' metre.
    ''' </summary>
    Public Const metre3tofeet3 As Decimal = 1 / 2.8316847E-2
    Public Const feet3tometre3 As Decimal = 1 / metre3tofeet3
    ''' <summary>
    ''' Chains through cubic metres, about 35.31 / 6.29 ≈ 5.615 cubic feet per barrel.
    ''' </summary>
    Public Const bbltofeet3 As Decimal = metre3tofeet3 * bbltometre3
    Public Const feet3tobbl As Decimal = 1 / bbltofeet3

    'font size
    Public ReportFontSize As Single
    Public ReportFont As String
    Public AxisFont As String
    'Axis font size
    Public AxisFontSize As Single = 8
    Public LegendFont As String
    'legend font size
    Public LegendFontSize As Single = 8
    Public LegendType As String
    Public LegendDock As String
    Public LegendAlign As String
    Public LegendPlace As String

    'Background
    Public ChartBackColor As Color
    Public ChartBackGradientEndColor As Color
    Public ChartBackGradientType As GradientType
    'Axis Titles
    Public ChartTitlesColor As Color
    'XAxis
    Public ChartAxisXLineColor As Color
    Public ChartAxisXMajorGridLineColor As Color
    Public ChartAxisXLineStyle As ChartDashStyle
    Public ChartAxisXMajorGridLineStyle As ChartDashStyle
    Public ChartAxisXLineWidth As Integer
    Public ChartAxisXMajorGridLineWidth As Integer
    'YAxis
    Public ChartAxisYLineColor As Color
    Public ChartAxisYMajorGridLineColor As Color
    Public ChartAxisYLineStyle As ChartDashStyle
    Public ChartAxisYMajorGridLineStyle As ChartDashStyle
    Public ChartAxisYLineWidth As Integer
    Public ChartAxisYMajorGridLineWidth As Integer

    'Borders
    Public ChartBorderColor As Color
    Public ChartBorderStyle As ChartDashStyle
    Public ChartBorderWidth As Integer
    Public ChartShadowOffset As Integer
    Public ChartChartBackColor As Color
    Public ChartChartBackGradientEndColor As Color
    Public ChartLabelColor As Color
    Public ChartAxisLabelColor As Color
    Public ChartChartBackGradientType As GradientType
    'Transparent
    Public Transparent As Boolean

    'Chart Title
    Public ChartTitle As String
    Public TitleFont As String
    Public TitleFontSize As Single
    Public ChartTitleFontColor As Color
    Public ChartTitleBorderColor As Color
    Public ChartTitleBackColor As Color
    Public ChartTitleAlignment As Integer
    Public ChartTitleBorderWidth As Integer
    Public ChartTitleBackColorTransparent As Boolean
    Public ChartTitleSkinStyle As BorderSkinStyle
    Public ChartTitleSkinStartColor As Color
    Public ChartTitleSkinEndColor As Color
    Public ChartTitleSkinGradient As GradientType


    'Chart Maker Size
    Public MarkerSize As Single

    'Chart Default Scale
    Public ChartTime_AxisYScale As String
    Public ChartTime_AxisY2Scale As String
    Public ChartCum_AxisYScale As String
    Public ChartCum_AxisY2Scale As String

#End Region

    'Purpose given name is file...
    Public Function FileExists(ByRef FullFileName As String) As Boolean
        ' Mono's FileOpen creates a missing file in Binary mode, even for read access.
        If Not System.IO.File.Exists(FullFileName) Then Return False
        ' Any failure from FileOpen, such as a lock held by another process or missing read
        ' permission, jumps to L0 and yields False instead of raising.
        On Error GoTo L0
        ' Uses fixed file number 1, so if that number is already open elsewhere in the program the
        ' open fails and an existing file is reported as False.
        FileOpen(1, FullFileName, OpenMode.Binary, OpenAccess.Read, OpenShare.LockRead)
        FileClose(1)

        FileExists = True
        Return FileExists
L0:
        FileExists = False
        Return FileExists
    End Function

    Public Sub LicenseXMLNodeValues(ByVal filename As String, _
    ByRef LicensedTOValue As String, _
    ByRef CompanyValue As String, _
    ByRef ProductIDValue As String, _
    ByRef VersionValue As String, _
    ByRef LicenseIDValue As String)
        Dim Result As Boolean
        'Load the file into an XMLReader
        Dim myXmlReader = New System.Xml.XmlTextReader(filename)
        ' With no resolver the reader does not fetch external DTDs or entities referenced by the
        ' file.
        myXmlReader.XmlResolver = Nothing
        ' Set up an XmlReader. Ignore the white space.
        myXmlReader.WhitespaceHandling = Xml.WhitespaceHandling.None
        ' Loop through each XML node.
        While myXmlReader.Read()
            ' Only start elements with one of five names are handled; on a match one more Read
            ' moves to the element's text node so Value holds its content, and an empty element
            ' gives an empty Value. An argument whose element never appears keeps the caller's
            ' value, and a repeated element overwrites the earlier one.
            Result = ((myXmlReader.Name.Equals("LicensedTO")) _
            AndAlso (myXmlReader.IsStartElement))
            If Result = True Then
                myXmlReader.Read()
                LicensedTOValue = myXmlReader.Value
            Else
                Result = ((myXmlReader.Name.Equals("Company")) _
                AndAlso (myXmlReader.IsStartElement))
                If Result = True Then
                    myXmlReader.Read()
                    CompanyValue = myXmlReader.Value
                Else
                    Result = ((myXmlReader.Name.Equals("ProductID")) _
                    AndAlso (myXmlReader.IsStartElement))
                    If Result = True Then
                        myXmlReader.Read()
                        ProductIDValue = myXmlReader.Value
                    Else
                        Result = ((myXmlReader.Name.Equals("Version")) _
                        AndAlso (myXmlReader.IsStartElement))
                        If Result = True Then
                            myXmlReader.Read()
                            VersionValue = myXmlReader.Value
                        Else
                            Result = ((myXmlReader.Name.Equals("LicenseID")) _
                            AndAlso (myXmlReader.IsStartElement))
                            If Result = True Then
                                myXmlReader.Read()
                                LicenseIDValue = myXmlReader.Value

                            End If
                        End If
                    End If
                End If
            End If
        End While

        myXmlReader.Close()
    End Sub

    Public Sub RecursivelyFormatForWinXP(ByVal control As Control)
        Dim i As Integer
        For i = 0 To control.Controls.Count - 1
            ' Only the immediate base type is compared, so direct ButtonBase subclasses such as
            ' Button, CheckBox and RadioButton get the system flat style, while classes deriving
            ' from those are left unchanged.
            If control.Controls.Item(i).GetType.BaseType Is GetType(ButtonBase) Then
                CType(control.Controls.Item(i), ButtonBase).FlatStyle = FlatStyle.System
            End If
            If control.Controls.Count > 0 Then
                ' Recurses into every child regardless of type, so buttons nested inside panels
                ' and group boxes are reached; recursion depth equals the nesting depth of the
                ' control tree.
                RecursivelyFormatForWinXP(control.Controls.Item(i))
            End If
        Next i
    End Sub

    Public Sub ControlSetFocus(ByVal control As Control)
        ' CanFocus is False for hidden or disabled controls, so checking first avoids a Focus call
        ' that would not take effect.
        If control.CanFocus Then
            control.Focus()
        End If
    End Sub

    Public Function FindEOCM(ByVal FindDate As Date) As Date
        ' DateSerial treats day 0 as the last day of the previous month, so day 0 of the next
        ' month is the last day of FindDate's month: a March date gives 31 March, and a December
        ' date goes through month 13 to 31 December.
        FindEOCM = DateSerial(Year(FindDate), Month(FindDate) + 1, 0)
    End Function
    Public Function FindEOPM(ByVal FindDate As Date) As Date
        ' The same day-0 rule on FindDate's own month gives the last day of the previous month, so
        ' any March date returns the final day of February, 28 or 29 depending on the year.
        FindEOPM = DateSerial(Year(FindDate), Month(FindDate), 0)
    End Function

    ''' <summary>
    ''' Arrays here are 1-based: element 0 is ignored and DATAQ must reach index N. DATAQ(1) seeds
    ''' the result, so it is returned unchanged when N is below 1.
    ''' </summary>
    Public Sub FindMax(ByVal DATAQ() As Double, ByVal N As Integer, ByRef Maximum As Double)
        Dim i As Integer
        'Initialize Maximum
        Maximum = DATAQ(1)

        'Get Maximum
        For i = 1 To N
            If Maximum < DATAQ(i) Then
                Maximum = DATAQ(i)
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Same 1-based rules as FindMax, keeping the smallest value instead.
    ''' </summary>
    Public Sub FindMin(ByVal DATAQ() As Double, ByVal N As Integer, ByRef Minimum As Double)
        Dim i As Integer
        'Initialize Minimum
        Minimum = DATAQ(1)

        'Get Minimum
        For i = 1 To N
            If Minimum > DATAQ(i) Then
                Minimum = DATAQ(i)
            End If
        Next i
    End Sub

    'Get Avge and Var
    Public Sub AVEVAR(ByVal DATAQ() As Double, ByVal N As Integer, ByRef AVE As Double, ByRef VAR As Double)
        ' S counts only strictly positive entries and serves as the divisor for both the mean and
        ' the variance.
        Dim I As Integer, J As Double, S As Integer

        'Initialize
        AVE = 0
        VAR = 0
        S = 0

        'Get Average
        For I = 1 To N
            ' Every value is summed, but only positive ones raise S, so zeros and negatives add to
            ' the total without raising the divisor; for 2, 4, 0 the sum 6 over S = 2 gives AVE 3.
            AVE = AVE + DATAQ(I)
            If DATAQ(I) > 0 Then S = S + 1
        Next I
        ' With no positive entries the mean is forced to 0 rather than divided by zero.
        If S > 0 Then
            AVE = AVE / S
        Else
            AVE = 0
        End If

        'Get Variance
        For I = 1 To N
            ' Non-positive entries add nothing to the squared deviations; continuing 2, 4, 0 with
            ' AVE 3, the deviations give 1 + 1 = 2.
            If DATAQ(I) > 0 Then
                J = DATAQ(I) - AVE
            Else
                J = 0
            End If
            VAR = VAR + J * J
        Next I
        ' Divides by one less than the positive count, the sample form; the example gives 2 / (2 -
        ' 1) = 2.
        VAR = VAR / (S - 1)
    End Sub
End Module

#Region "Old Version Treeview"

''' <summary>
''' One entry of TableSourceCollection.
''' </summary>
Public Class TableSource
End Class

''' <summary>
''' A typed wrapper over CollectionBase's inner List, so each member below forwards to it and only
''' TableSource arguments are accepted at compile time.
''' </summary>
Public Class TableSourceCollection
    Inherits CollectionBase

    Default Public Property Item(ByVal index As Integer) As TableSource
        Get
            ' List.Item returns Object, which is converted to TableSource on return.
            Return List.Item(index)
        End Get
        Set(ByVal Value As TableSource)
            List.Item(index) = Value
        End Set
    End Property

    Public Function IndexOf(ByVal value As TableSource) As Integer
        Return List.IndexOf(value)
    End Function

    Public Sub Add(ByVal ts As TableSource)
        List.Add(ts)
    End Sub

    Public Sub Insert(ByVal index As Integer, ByVal value As TableSource)
        List.Insert(index, value)
    End Sub

    Public Sub Remove(ByVal value As TableSource)
        ' CollectionBase raises ArgumentException when the value is not in the list.
        List.Remove(value)
    End Sub

End Class

#End Region

''' <summary>
''' A plain holder for one column of a query's select list (table, column, alias, expression,
''' aggregate flag, data type); setters store values as given with no checks, so any combination is
''' kept.
''' </summary>
Public Class SelectList
    Private _TableName As String
    Private _ColumnName As String
    Private _ColumnAlias As String
    Private _Expression As String
    Private _IsAggregate As Boolean
    Private _DataType As String

    Public Property TableName() As String
        Get
            Return _TableName
        End Get
        Set(ByVal Value As String)
            _TableName = Value
        End Set
    End Property

    Public Property ColumnName() As String
        Get
            Return _ColumnName
        End Get
        Set(ByVal Value As String)
            _ColumnName = Value
        End Set
    End Property

    Public Property ColumnAlias() As String
        Get
            Return _ColumnAlias
        End Get
        Set(ByVal Value As String)
            _ColumnAlias = Value
        End Set
    End Property

    Public Property Expression() As String
        Get
            Return _Expression
        End Get
        Set(ByVal Value As String)
            _Expression = Value
        End Set
    End Property

    Public Property IsAggregate() As Boolean
        Get
            Return _IsAggregate
        End Get
        Set(ByVal Value As Boolean)
            _IsAggregate = Value
        End Set
    End Property

    Public Property DataType() As String
        Get
            Return _DataType
        End Get
        Set(ByVal Value As String)
            _DataType = Value
        End Set
    End Property
End Class
