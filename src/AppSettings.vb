' Backs a settings page for the application and its charts. Each public property carries the
' display name, category and description attributes that the Windows Forms PropertyGrid reads. Its
' getter reads an application-wide value, and its setter writes that value and then calls the
' matching frmMain method so the change shows at once. Choices shown as text (units, tree sort,
' marker, line and gradient styles) are stored as integer positions in the private string arrays.
' The getter turns the stored index back into text, and the setter searches the array for the
' entered text. Colours, flags and the other text settings pass through unchanged, while the two
' fonts live in this object's own fields.
Option Explicit On
Imports System.Drawing.Drawing2D
Imports System.Drawing
Imports System
''' <summary>
''' Holds no settings of its own apart from the two fonts. An instance is only a view over the
''' shared values, so several instances read and change the same settings.
''' </summary>
Public Class AppSettings
    ''' <summary>
    ''' Loop counter reused by every text-to-index setter below. As a field rather than a local,
    ''' each setter leaves it one past its loop's upper bound, for example 10 after a marker search.
    ''' It carries no meaning between calls.
    ''' </summary>
    Dim n As Int32                                                          'Working Variable
    ''' <summary>
    ''' Built once, when the instance is created, from the LegendFont name and LegendFontSize. Later
    ''' changes to those two values do not reach this Font unless pgLegendFont is set or a new
    ''' instance is made.
    ''' </summary>
    Dim Legendfnt As New Font(LegendFont, LegendFontSize)    'Working Legend Font
    ''' <summary>
    ''' Built the same way from AxisFont and AxisFontSize at construction time. From then on
    ''' pgAxisFont reads and replaces only this field.
    ''' </summary>
    Dim Axisfnt As New Font(AxisFont, AxisFontSize)    'Working Axis Font
    ''' <summary>
    ''' Position in this array is the stored units code: index 0 is shown as Oilfield and index 1 as
    ''' Metric.
    ''' </summary>
    Dim tmpAppUnits As String() = {"Oilfield", "Metric"}                    'Working ComboBox Strings
    ''' <summary>
    ''' Index 0 is shown as the alphabetical sort and index 1 as the location sort. TreeSortType
    ''' holds that index.
    ''' </summary>
    Dim tmpTreeSort As String() = {"Alphabetical Sort", "Location Sort"}    'Working ComboBox Strings
    '****************************************************************************************
    Dim GradientStyle As String() = {"None", "LeftRight", "TopBottom", "Center", "DiagonalLeft", "DiagonalRight", "HorizontalCenter", "VerticalCenter"} 'Working ComboBox Strings
    '****************************************************************************************
    Dim LineStyle As String() = {"NotSet", "Dash", "DashDot", "DashDotDot", "Dot", "Solid"}               'Working ComboBox Strings
    '****************************************************************************************
    Dim tmpMarkerStyle As String() = {"None", "Square", "Circle", "Diamond", "Triangle", "Cross", "4 point star", "5 point star", "6 point star", "10 point star"} 'Working ComboBox Strings
    Dim gChartAxisXLineStyle As String

    '****************************************************************************************
    <System.ComponentModel.DisplayName("Application Units"), System.ComponentModel.Category("Application Setup"), _
     System.ComponentModel.Description("Set Application Units preference to Oilfield or Metric Units"), _
     System.ComponentModel.TypeConverter(GetType(gAppUnits))> _
    Public Property ApplicationUnits() As String
        Get
            ' Indexes the array by the stored code, so a UKFieldsUnits outside 0..1 raises
            ' IndexOutOfRangeException when the grid reads this property.
            Return tmpAppUnits(UKFieldsUnits)
        End Get
        Set(ByVal Value As String)
            ' The upper bound 1 must track the length of tmpAppUnits. The loop runs over both
            ' entries rather than stopping at a hit, but the two strings differ, so at most one
            ' matches. Example: "Metric" matches at n = 1, so UKFieldsUnits becomes 1. Text
            ' matching neither entry, including an empty string, leaves the units, the saved
            ' setting and frmMain untouched.
            For n = 0 To 1
                If (Value = tmpAppUnits(n)) Then
                    ' The shared code is updated first, so the saved setting and the frmMain call
                    ' on the next two lines both receive the new value.
                    UKFieldsUnits = n
                    ' Stores the code in My.Settings as well. This is one of only two setters in
                    ' this class that do so; the other is the result box colour.
                    My.Settings.UKFieldsUnits = UKFieldsUnits
                    ' Passes the index, not the text, so frmMain receives 0 or 1.
                    frmMain.setAppUnits(UKFieldsUnits)
                End If
            Next
        End Set
    End Property

    '****************************************************************************************
    <System.ComponentModel.TypeConverter(GetType(gFieldSort)), System.ComponentModel.DisplayName("Treeview Sort"), _
    System.ComponentModel.Description("Set Treeview Sort Type; either Alphabetical or by Location"), _
    System.ComponentModel.Category("Application Setup")> _
    Public Property TreeviewSort() As String
        Get
            ' TreeSortType must be 0 or 1, the bounds of tmpTreeSort, or reading throws
            ' IndexOutOfRangeException.
            Return tmpTreeSort(TreeSortType)
        End Get
        Set(ByVal Value As String)
            ' Same search as ApplicationUnits, but nothing is written to My.Settings, so the
            ' choice lives only in TreeSortType. Example: "Location Sort" matches at n = 1.
            For n = 0 To 1
                If (Value = tmpTreeSort(n)) Then
                    TreeSortType = n
                    ' Runs only on a match, so an unknown string never rebuilds the tree view.
                    frmMain.setTreeView(TreeSortType)
                End If
            Next
        End Set
    End Property

    'Start of UKFields result box colour
    '****************************************************************************************
    <System.ComponentModel.Category("Application Setup"), _
        System.ComponentModel.Description("Select colour for Result Boxes"), _
        System.ComponentModel.DisplayName("Result Boxes Colour")> _
    Public Property pgResultBoxesColour() As Color
        Get
            ' Returns the shared result colour directly. A change made to SetResultColor by other
            ' code shows up the next time the grid reads this property.
            Return SetResultColor
        End Get
        Set(ByVal Value As Color)
            ' Color is a structure, so the shared value receives its own copy of the chosen
            ' colour.
            SetResultColor = Value
            ' Saved to My.Settings.ResultBoxColor, unlike the series colours that follow.
            My.Settings.ResultBoxColor = SetResultColor
            ' Init_ResultBox takes no argument, so whatever colour it applies must come from the
            ' values set on the two lines above. Keep those assignments before this call.
            frmMain.Init_ResultBox()
        End Set
    End Property

    '*********************************************************************************************
    'Start of UKFields series appearance
    '*********************************************************************************************
    <System.ComponentModel.Category("Set Marker Colours"), _
        System.ComponentModel.Description("Select colour for the Oil Production Series"), _
        System.ComponentModel.DisplayName("Oil Colour")> _
    Public Property pgOilColour() As Color
        Get
            ' Reads the shared oil-rate colour with no local copy in between. Each colour property
            ' below follows the same read-then-notify pattern, differing only in the shared value
            ' and the frmMain method used.
            Return SelectColorOilRate
        End Get
        Set(ByVal Value As Color)
            ' The value is stored before frmMain is told, so setOilColor and anything else reading
            ' SelectColorOilRate see the same colour.
            SelectColorOilRate = Value
            ' Only the chart is refreshed here; this setter does not save the colour to
            ' My.Settings.
            frmMain.setOilColor(SelectColorOilRate)
        End Set
    End Property

    ''' <summary>
    ''' Gas-rate series colour, kept in SelectColorGasRate and pushed through setGasColor. Grouped
    ''' with the other colours under the "Set Marker Colours" category in the grid.
    ''' </summary>
    <System.ComponentModel.Category("Set Marker Colours"), _
        System.ComponentModel.Description("Select colour for the Gas Production Series"), _
        System.ComponentModel.DisplayName("Gas Colour")> _
    Public Property pgGasColour() As Color
        Get
            Return SelectColorGasRate
        End Get
        Set(ByVal Value As Color)
            ' Assigning first keeps the shared value and the chart in step if setGasColor reads
            ' SelectColorGasRate itself.
            SelectColorGasRate = Value
            frmMain.setGasColor(SelectColorGasRate)

        End Set
    End Property

    ''' <summary>
    ''' Water production rate colour, separate from the water injection colour further down.
    ''' </summary>
    <System.ComponentModel.Category("Set Marker Colours"), _
        System.ComponentModel.Description("Select colour for the Water Production Series"), _
        System.ComponentModel.DisplayName("Water Production Colour")> _
    Public Property pgWaterPColour() As Color
        Get
            Return SelectColorWaterRate
        End Get
        Set(ByVal Value As Color)
            SelectColorWaterRate = Value
            frmMain.setWaterColor(SelectColorWaterRate)
        End Set
    End Property

    ''' <summary>
    ''' Total liquids rate colour, stored in SelectColorLiquidRate.
    ''' </summary>
    <System.ComponentModel.Category("Set Marker Colours"), _
        System.ComponentModel.Description("Select colour for the Total Liquids Production Series"), _
        System.ComponentModel.DisplayName("Total Liquids Colour")> _
    Public Property pgLiqColour() As Color
        Get
            Return SelectColorLiquidRate
        End Get
        Set(ByVal Value As Color)
            SelectColorLiquidRate = Value
            frmMain.setLiquidColor(SelectColorLiquidRate)
        End Set
    End Property

    ''' <summary>
    ''' Water injection rate colour, stored in SelectColorWatInjRate and applied through setWIColor.
    ''' </summary>
    <System.ComponentModel.Category("Set Marker Colours"), _
        System.ComponentModel.Description("Select colour for the Water Injection Series"), _
        System.ComponentModel.DisplayName("Water Injection Colour")> _
    Public Property pgWaterIColour() As Color
        Get
            Return SelectColorWatInjRate
        End Get
        Set(ByVal Value As Color)
            SelectColorWatInjRate = Value
            frmMain.setWIColor(SelectColorWatInjRate)
        End Set
    End Property

    ''' <summary>
    ''' Cumulative colours sit in their own shared values apart from the matching rate colours
    ''' (SelectColorOilCum versus SelectColorOilRate). A rate series and its cumulative series can
    ''' therefore be coloured differently.
    ''' </summary>
    <System.ComponentModel.Category("Set Marker Colours"), _
        System.ComponentModel.Description("Select colour for the Cumulative Oil Production Series"), _
        System.ComponentModel.DisplayName("Cumulative Oil")> _
    Public Property pgCumOilColour() As Color
        Get
            Return SelectColorOilCum
        End Get
        Set(ByVal Value As Color)
            SelectColorOilCum = Value
            frmMain.setCumOilColor(SelectColorOilCum)
        End Set
    End Property

    ''' <summary>
    ''' Cumulative gas colour, independent of pgGasColour.
    ''' </summary>
    <System.ComponentModel.Category("Set Marker Colours"), _
        System.ComponentModel.Description("Select colour for the Cumulative Gas Production Series"), _
        System.ComponentModel.DisplayName("Cumulative Gas")> _
    Public Property pgCumGasColour() As Color
        Get
            Return SelectColorGasCum
        End Get
        Set(ByVal Value As Color)
            SelectColorGasCum = Value
            frmMain.setCumGasColor(SelectColorGasCum)
        End Set
    End Property

    ''' <summary>
    ''' Cumulative water production colour, applied through setCumWaterColor.
    ''' </summary>
    <System.ComponentModel.Category("Set Marker Colours"), _
        System.ComponentModel.Description("Select colour for the Cumulative Water Production Series"), _
        System.ComponentModel.DisplayName("Cumulative Water Production")> _
    Public Property pgCumWaterPColour() As Color
        Get
            Return SelectColorWaterCum
        End Get
        Set(ByVal Value As Color)
            SelectColorWaterCum = Value
            frmMain.setCumWaterColor(SelectColorWaterCum)
        End Set
    End Property

    ''' <summary>
    ''' Cumulative total liquids colour, independent of pgLiqColour.
    ''' </summary>
    <System.ComponentModel.Category("Set Marker Colours"), _
        System.ComponentModel.Description("Select colour for the Cumulative Total Liquids Production Series"), _
        System.ComponentModel.DisplayName("Cumulative Total Liquids")> _
    Public Property pgCumLiqColour() As Color
        Get
            Return SelectColorLiquidCum
        End Get
        Set(ByVal Value As Color)
            SelectColorLiquidCum = Value
            frmMain.setCumLiquidColor(SelectColorLiquidCum)
        End Set
    End Property

    ''' <summary>
    ''' Cumulative water injection colour, applied through setCumWIColor.
    ''' </summary>
    <System.ComponentModel.Category("Set Marker Colours"), _
        System.ComponentModel.Description("Select colour for the Cumulative Water Injection Series"), _
        System.ComponentModel.DisplayName("Cumulative Water Injection")> _
    Public Property pgCumWaterIColour() As Color
        Get
            Return SelectColorWatInjCum
        End Get
        Set(ByVal Value As Color)
            SelectColorWatInjCum = Value
            frmMain.setCumWIColor(SelectColorWatInjCum)
        End Set
    End Property

    ''' <summary>
    ''' Watercut series colour. This and the oilcut and ratio colours below have no cumulative
    ''' counterpart in this class.
    ''' </summary>
    <System.ComponentModel.Category("Set Marker Colours"), _
        System.ComponentModel.Description("Select colour for the Watercut Production Series"), _
        System.ComponentModel.DisplayName("Watercut Colour")> _
    Public Property pgWatercutColour() As Color
        Get
            Return SelectColorWatercut
        End Get
        Set(ByVal Value As Color)
            SelectColorWatercut = Value
            frmMain.setWatercutColor(SelectColorWatercut)
        End Set
    End Property

    ''' <summary>
    ''' Oilcut series colour, stored in SelectColorOilcut.
    ''' </summary>
    <System.ComponentModel.Category("Set Marker Colours"), _
        System.ComponentModel.Description("Select colour for the Oilcut Production Series"), _
        System.ComponentModel.DisplayName("Oilcut Colour")> _
    Public Property pgOilcutColour() As Color
        Get
            Return SelectColorOilcut
        End Get
        Set(ByVal Value As Color)
            SelectColorOilcut = Value
            frmMain.setOilcutColor(SelectColorOilcut)
        End Set
    End Property

    ''' <summary>
    ''' Water oil ratio series colour, applied through setWORColor.
    ''' </summary>
    <System.ComponentModel.Category("Set Marker Colours"), _
        System.ComponentModel.Description("Select colour for the Water Oil Ratio Production Series"), _
        System.ComponentModel.DisplayName("Water Oil Ratio")> _
    Public Property pgWORColour() As Color
        Get
            Return SelectColorWOR
        End Get
        Set(ByVal Value As Color)
            SelectColorWOR = Value
            frmMain.setWORColor(SelectColorWOR)
        End Set
    End Property

    ''' <summary>
    ''' Gas oil ratio series colour, applied through setGORColor.
    ''' </summary>
    <System.ComponentModel.Category("Set Marker Colours"), _
        System.ComponentModel.Description("Select colour for the Gas Oil Ratio Production Series"), _
        System.ComponentModel.DisplayName("Gas Oil Ratio")> _
    Public Property pgGORColour() As Color
        Get
            Return SelectColorGOR
        End Get
        Set(ByVal Value As Color)
            SelectColorGOR = Value
            frmMain.setGORColor(SelectColorGOR)
        End Set
    End Property

    ''' <summary>
    ''' Condensate gas ratio series colour, applied through setCGRColor.
    ''' </summary>
    <System.ComponentModel.Category("Set Marker Colours"), _
        System.ComponentModel.Description("Select colour for the Condensate Gas Ratio Production Series"), _
        System.ComponentModel.DisplayName("Condensate Gas Ratio")> _
    Public Property pgCGRColour() As Color
        Get
            Return SelectColorCGR
        End Get
        Set(ByVal Value As Color)
            SelectColorCGR = Value
            frmMain.setCGRColor(SelectColorCGR)
        End Set
    End Property

    ''' <summary>
    ''' Water gas ratio series colour, applied through setWGRColor.
    ''' </summary>
    <System.ComponentModel.Category("Set Marker Colours"), _
        System.ComponentModel.Description("Select colour for the Water Gas Ratio Production Series"), _
        System.ComponentModel.DisplayName("Water Gas Ratio")> _
    Public Property pgWGRColour() As Color
        Get
            Return SelectColorWGR
        End Get
        Set(ByVal Value As Color)
            SelectColorWGR = Value
            frmMain.setWGRColor(SelectColorWGR)
        End Set
    End Property

    ''' <summary>
    ''' Regression series colour. This is the last of the colour properties; the marker styles that
    ''' follow use the same series list but store indexes rather than colours.
    ''' </summary>
    <System.ComponentModel.Category("Set Marker Colours"), _
    System.ComponentModel.Description("Select colour for the Regression Series"), _
    System.ComponentModel.DisplayName("Regression Series")> _
    Public Property pgRegressColour() As Color
        Get
            Return SelectColorRegression
        End Get
        Set(ByVal Value As Color)
            SelectColorRegression = Value
            frmMain.setRegressColor(SelectColorRegression)
        End Set
    End Property

    ''' <summary>
    ''' Marker style properties show a name from tmpMarkerStyle but store its position. The
    ''' gMarkerStyle converter named in the attribute governs how the grid presents and converts the
    ''' text.
    ''' </summary>
    <System.ComponentModel.Category("Set Marker Styles"), _
        System.ComponentModel.TypeConverter(GetType(gMarkerStyle)), _
        System.ComponentModel.DisplayName("Oil Style"), _
         System.ComponentModel.Description("Select Marker Style for the Oil Production Series")> _
    Public Property pgOilMarker() As String
        Get
            ' SelectMarkerOilRate must lie in 0..9, the bounds of tmpMarkerStyle, or reading this
            ' property throws IndexOutOfRangeException.
            Return tmpMarkerStyle(SelectMarkerOilRate)
        End Get
        Set(ByVal Value As String)
            ' The bound 9 matches the ten entries of tmpMarkerStyle. Each marker setter repeats
            ' this bound, so adding a style means changing every one of them. Example: "Diamond"
            ' is found at n = 3, so SelectMarkerOilRate becomes 3 and setOilMarker(3) runs. A name
            ' not in the list leaves the current marker in place.
            For n = 0 To 9
                If (Value = tmpMarkerStyle(n)) Then
                    SelectMarkerOilRate = n
                    ' frmMain is called only after a match, so it always receives an index in
                    ' 0..9.
                    frmMain.setOilMarker(SelectMarkerOilRate)
                End If
            Next
        End Set
    End Property

    ''' <summary>
    ''' Gas-rate marker. Example: "None" matches at n = 0, storing 0 in SelectMarkerGasRate.
    ''' </summary>
    <System.ComponentModel.Category("Set Marker Styles"), _
        System.ComponentModel.TypeConverter(GetType(gMarkerStyle)), _
        System.ComponentModel.DisplayName("Gas Style"), _
         System.ComponentModel.Description("Select Marker Style for the Gas Production Series")> _
    Public Property pgGasMarker() As String
        Get
            Return tmpMarkerStyle(SelectMarkerGasRate)
        End Get
        Set(ByVal Value As String)
            For n = 0 To 9
                If (Value = tmpMarkerStyle(n)) Then
                    SelectMarkerGasRate = n
                    frmMain.setGasMarker(SelectMarkerGasRate)
                End If
            Next
        End Set
    End Property

    ''' <summary>
    ''' Water production marker. Example: "10 point star" is the last entry and matches at n = 9,
    ''' the loop's upper bound.
    ''' </summary>
    <System.ComponentModel.Category("Set Marker Styles"), _
        System.ComponentModel.TypeConverter(GetType(gMarkerStyle)), _
        System.ComponentModel.DisplayName("Water Production Style"), _
         System.ComponentModel.Description("Select Marker Style for the Water Production Series")> _
    Public Property pgWaterPMarker() As String
        Get
            Return tmpMarkerStyle(SelectMarkerWaterRate)
        End Get
        Set(ByVal Value As String)
            For n = 0 To 9
                If (Value = tmpMarkerStyle(n)) Then
                    SelectMarkerWaterRate = n
                    frmMain.setWaterMarker(SelectMarkerWaterRate)
                End If
            Next
        End Set
    End Property

    ''' <summary>
    ''' Total liquids marker. Example: "Circle" matches at n = 2.
    ''' </summary>
    <System.ComponentModel.Category("Set Marker Styles"), _
        System.ComponentModel.TypeConverter(GetType(gMarkerStyle)), _
        System.ComponentModel.DisplayName("Total Liquids Style"), _
         System.ComponentModel.Description("Select Marker Style for the Total Liquids Production Series")> _
    Public Property pgLiqMarker() As String
        Get
            Return tmpMarkerStyle(SelectMarkerLiquidRate)
        End Get
        Set(ByVal Value As String)
            For n = 0 To 9
                If (Value = tmpMarkerStyle(n)) Then
                    SelectMarkerLiquidRate = n
                    frmMain.setLiquidMarker(SelectMarkerLiquidRate)
                End If
            Next
        End Set
    End Property

    ''' <summary>
    ''' Water injection marker, stored in SelectMarkerWatInjRate and applied through setWIMarker.
    ''' </summary>
    <System.ComponentModel.Category("Set Marker Styles"), _
        System.ComponentModel.TypeConverter(GetType(gMarkerStyle)), _
        System.ComponentModel.DisplayName("Water Injection Style"), _
         System.ComponentModel.Description("Select Marker Style for the Water Injection Series")> _
    Public Property pgWaterIMarker() As String
        Get
            Return tmpMarkerStyle(SelectMarkerWatInjRate)
        End Get
        Set(ByVal Value As String)
            For n = 0 To 9
                If (Value = tmpMarkerStyle(n)) Then
                    SelectMarkerWatInjRate = n
                    frmMain.setWIMarker(SelectMarkerWatInjRate)
                End If
            Next
        End Set
    End Property

    ''' <summary>
    ''' Cumulative oil marker. It shares its grid label with the cumulative oil colour but sits in a
    ''' different category, so the grid shows them apart.
    ''' </summary>
    <System.ComponentModel.Category("Set Marker Styles"), _
        System.ComponentModel.TypeConverter(GetType(gMarkerStyle)), _
        System.ComponentModel.DisplayName("Cumulative Oil"), _
         System.ComponentModel.Description("Select Marker Style for the Cumulative Oil Production Series")> _
    Public Property pgCumOilMarker() As String
        Get
            Return tmpMarkerStyle(SelectMarkerOilCum)
        End Get
        Set(ByVal Value As String)
            For n = 0 To 9
                If (Value = tmpMarkerStyle(n)) Then
                    SelectMarkerOilCum = n
                    frmMain.setCumOilMarker(SelectMarkerOilCum)
                End If
            Next
        End Set
    End Property

    ''' <summary>
    ''' Cumulative gas marker. Example: "Cross" matches at n = 5.
    ''' </summary>
    <System.ComponentModel.Category("Set Marker Styles"), _
        System.ComponentModel.TypeConverter(GetType(gMarkerStyle)), _
        System.ComponentModel.DisplayName("Cumulative Gas"), _
         System.ComponentModel.Description("Select Marker Style for the Cumulative Gas Production Series")> _
    Public Property pgCumGasMarker() As String
        Get
            Return tmpMarkerStyle(SelectMarkerGasCum)
        End Get
        Set(ByVal Value As String)
            For n = 0 To 9
                If (Value = tmpMarkerStyle(n)) Then
                    SelectMarkerGasCum = n
                    frmMain.setCumGasMarker(SelectMarkerGasCum)
                End If
            Next
        End Set
    End Property

    ''' <summary>
    ''' Cumulative water production marker, stored in SelectMarkerWaterCum.
    ''' </summary>
    <System.ComponentModel.Category("Set Marker Styles"), _
        System.ComponentModel.TypeConverter(GetType(gMarkerStyle)), _
        System.ComponentModel.DisplayName("Cumulative Water Production"), _
         System.ComponentModel.Description("Select Marker Style for the Cumulative Water Production Series")> _
    Public Property pgCumWaterPMarker() As String
        Get
            Return tmpMarkerStyle(SelectMarkerWaterCum)
        End Get
        Set(ByVal Value As String)
            For n = 0 To 9
                If (Value = tmpMarkerStyle(n)) Then
                    SelectMarkerWaterCum = n
                    frmMain.setCumWaterMarker(SelectMarkerWaterCum)
                End If
            Next
        End Set
    End Property

    ''' <summary>
    ''' Cumulative total liquids marker. Example: "4 point star" matches at n = 6.
    ''' </summary>
    <System.ComponentModel.Category("Set Marker Styles"), _
        System.ComponentModel.TypeConverter(GetType(gMarkerStyle)), _
        System.ComponentModel.DisplayName("Cumulative Total Liquids"), _
         System.ComponentModel.Description("Select Marker Style for the Cumulative Total Liquids Production Series")> _
    Public Property pgCumLiqMarker() As String
        Get
            Return tmpMarkerStyle(SelectMarkerLiquidCum)
        End Get
        Set(ByVal Value As String)
            For n = 0 To 9
                If (Value = tmpMarkerStyle(n)) Then
                    SelectMarkerLiquidCum = n
                    frmMain.setCumLiquidMarker(SelectMarkerLiquidCum)
                End If
            Next
        End Set
    End Property

    ''' <summary>
    ''' Cumulative water injection marker, applied through setCumWIMarker.
    ''' </summary>
    <System.ComponentModel.Category("Set Marker Styles"), _
        System.ComponentModel.TypeConverter(GetType(gMarkerStyle)), _
        System.ComponentModel.DisplayName("Cumulative Water Injection"), _
         System.ComponentModel.Description("Select Marker Style for the Cumulative Water Injection Series")> _
    Public Property pgCumWaterIMarker() As String
        Get
            Return tmpMarkerStyle(SelectMarkerWatInjCum)
        End Get
        Set(ByVal Value As String)
            For n = 0 To 9
                If (Value = tmpMarkerStyle(n)) Then
                    SelectMarkerWatInjCum = n
                    frmMain.setCumWIMarker(SelectMarkerWatInjCum)
                End If
            Next
        End Set
    End Property

    ''' <summary>
    ''' Watercut marker, stored in SelectMarkerWatercut.
    ''' </summary>
    <System.ComponentModel.Category("Set Marker Styles"), _
        System.ComponentModel.TypeConverter(GetType(gMarkerStyle)), _
        System.ComponentModel.DisplayName("Watercut Colour"), _
         System.ComponentModel.Description("Select Marker Style for the Watercut Production Series")> _
    Public Property pgWatercutMarker() As String
        Get
            Return tmpMarkerStyle(SelectMarkerWatercut)
        End Get
        Set(ByVal Value As String)
            For n = 0 To 9
                If (Value = tmpMarkerStyle(n)) Then
                    SelectMarkerWatercut = n
                    frmMain.setWatercutMarker(SelectMarkerWatercut)
                End If
            Next
        End Set
    End Property

    ''' <summary>
    ''' Oilcut marker. Example: "Triangle" matches at n = 4.
    ''' </summary>
    <System.ComponentModel.Category("Set Marker Styles"), _
        System.ComponentModel.TypeConverter(GetType(gMarkerStyle)), _
        System.ComponentModel.DisplayName("Oilcut Colour"), _
         System.ComponentModel.Description("Select Marker Style for the Oilcut Production Series")> _
    Public Property pgOilcutMarker() As String
        Get
            Return tmpMarkerStyle(SelectMarkerOilcut)
        End Get
        Set(ByVal Value As String)
            For n = 0 To 9
                If (Value = tmpMarkerStyle(n)) Then
                    SelectMarkerOilcut = n
                    frmMain.setOilcutMarker(SelectMarkerOilcut)
                End If
            Next
        End Set
    End Property

    ''' <summary>
    ''' Water oil ratio marker, applied through setWORMarker.
    ''' </summary>
    <System.ComponentModel.Category("Set Marker Styles"), _
        System.ComponentModel.TypeConverter(GetType(gMarkerStyle)), _
        System.ComponentModel.DisplayName("Water Oil Ratio"), _
         System.ComponentModel.Description("Select Marker Style for the Water Oil Ratio Production Series")> _
    Public Property pgWORMarker() As String
        Get
            Return tmpMarkerStyle(SelectMarkerWOR)
        End Get
        Set(ByVal Value As String)
            For n = 0 To 9
                If (Value = tmpMarkerStyle(n)) Then
                    SelectMarkerWOR = n
                    frmMain.setWORMarker(SelectMarkerWOR)
                End If
            Next
        End Set
    End Property

    ''' <summary>
    ''' Gas oil ratio marker. Example: "6 point star" matches at n = 8.
    ''' </summary>
    <System.ComponentModel.Category("Set Marker Styles"), _
        System.ComponentModel.TypeConverter(GetType(gMarkerStyle)), _
        System.ComponentModel.DisplayName("Gas Oil Ratio"), _
         System.ComponentModel.Description("Select Marker Style for the Gas Oil Ratio Production Series")> _
    Public Property pgGORMarker() As String
        Get
            Return tmpMarkerStyle(SelectMarkerGOR)
        End Get
        Set(ByVal Value As String)
            For n = 0 To 9
                If (Value = tmpMarkerStyle(n)) Then
                    SelectMarkerGOR = n
                    frmMain.setGORMarker(SelectMarkerGOR)
                End If
            Next
        End Set
    End Property

    ''' <summary>
    ''' Condensate gas ratio marker, stored in SelectMarkerCGR.
    ''' </summary>
    <System.ComponentModel.Category("Set Marker Styles"), _
        System.ComponentModel.TypeConverter(GetType(gMarkerStyle)), _
        System.ComponentModel.DisplayName("Condensate Gas Ratio"), _
         System.ComponentModel.Description("Select Marker Style for the Condensate Gas Ratio Production Series")> _
    Public Property pgCGRMarker() As String
        Get
            Return tmpMarkerStyle(SelectMarkerCGR)
        End Get
        Set(ByVal Value As String)
            For n = 0 To 9
                If (Value = tmpMarkerStyle(n)) Then
                    SelectMarkerCGR = n
                    frmMain.setCGRMarker(SelectMarkerCGR)
                End If
            Next
        End Set
    End Property

    ''' <summary>
    ''' Water gas ratio marker. Example: "5 point star" matches at n = 7.
    ''' </summary>
    <System.ComponentModel.Category("Set Marker Styles"), _
        System.ComponentModel.TypeConverter(GetType(gMarkerStyle)), _
        System.ComponentModel.DisplayName("Water Gas Ratio"), _
         System.ComponentModel.Description("Select Marker Style for the Water Gas Ratio Production Series")> _
    Public Property pgWGRMarker() As String
        Get
            Return tmpMarkerStyle(SelectMarkerWGR)
        End Get
        Set(ByVal Value As String)
            For n = 0 To 9
                If (Value = tmpMarkerStyle(n)) Then
                    SelectMarkerWGR = n
                    frmMain.setWGRMarker(SelectMarkerWGR)
                End If
            Next
        End Set
    End Property

    ''' <summary>
    ''' Regression series marker, the last of the marker styles. It is searched over the same ten
    ''' names.
    ''' </summary>
    <System.ComponentModel.Category("Set Marker Styles"), _
    System.ComponentModel.Description("Select Marker Style for the Regression Series"), _
    System.ComponentModel.DisplayName("Regression Series"), _
    System.ComponentModel.TypeConverter(GetType(gMarkerStyle))> _
    Public Property pgRegressMarker() As String
        Get
            Return tmpMarkerStyle(SelectMarkerRegression)
        End Get
        Set(ByVal Value As String)
            For n = 0 To 9
                If (Value = tmpMarkerStyle(n)) Then
                    SelectMarkerRegression = n
                    frmMain.setRegressMarker(SelectMarkerRegression)
                End If
            Next
        End Set
    End Property

    ''' <summary>
    ''' Kept as text rather than as an index, so no array lookup takes place. The string chosen
    ''' through the ShadowDepth converter goes to SeriesShadowOffset and then to setShadow
    ''' unchanged.
    ''' </summary>
    <System.ComponentModel.Category("Series Appearance"), _
        System.ComponentModel.DisplayName("Series Shadow Depth"), _
        System.ComponentModel.Description("Set Series Shadow Depth"), _
        System.ComponentModel.TypeConverter(GetType(ShadowDepth))> _
    Public Property pgSeriesShadow() As String
        Get
            Return SeriesShadowOffset
        End Get
        Set(ByVal Value As String)
            SeriesShadowOffset = Value
            frmMain.setShadow(SeriesShadowOffset)
        End Set
    End Property

    'End of UKFields series appearance
    '*********************************************************************************************

    'Start of UKFields legend appearance
    '*********************************************************************************************
    <System.ComponentModel.Category("Change Legend"), _
        System.ComponentModel.DisplayName("Legend Font"), _
        System.ComponentModel.Description("Set Legend Font")> _
    Public Property pgLegendFont() As Font
        Get
            ' Returns this object's own Font field rather than a shared value. Font objects are
            ' immutable, so an edit in the grid arrives as a new Font, which the setter stores in
            ' place of the old one.
            Return Legendfnt
        End Get
        Set(ByVal Value As Font)
            ' Only the local field and the chart change. LegendFont and LegendFontSize, which
            ' seeded this field, are not updated here.
            Legendfnt = Value
            frmMain.setLegendFont(Legendfnt)
        End Set
    End Property
    ''' <summary>
    ''' Legend settings are stored as the text itself. The gLegendType converter in the attribute
    ''' governs the values the grid offers.
    ''' </summary>
    <System.ComponentModel.Category("Change Legend"), _
        System.ComponentModel.DisplayName("Type"), _
        System.ComponentModel.Description("Set Legend Type (either Row, Column or Table)"), _
        System.ComponentModel.TypeConverter(GetType(gLegendType))> _
    Public Property pgLegendType() As String
        Get
            Return LegendType
        End Get
        Set(ByVal Value As String)

            ' The string goes straight into LegendType without checking, so frmMain.setLegendType
            ' receives exactly the text chosen.
            LegendType = Value
            frmMain.setLegendType(LegendType)
        End Set
    End Property

    ''' <summary>
    ''' Legend position, stored as text in LegendDock and passed to setLegendPosition.
    ''' </summary>
    <System.ComponentModel.Category("Change Legend"), _
        System.ComponentModel.DisplayName("Position"), _
        System.ComponentModel.Description("Set Legend Position"), _
        System.ComponentModel.TypeConverter(GetType(gLegendDock))> _
    Public Property pgLegendDock() As String
        Get
            Return LegendDock
        End Get
        Set(ByVal Value As String)

            LegendDock = Value
            frmMain.setLegendPosition(LegendDock)
        End Set
    End Property

    ''' <summary>
    ''' Legend alignment, stored as text in LegendAlign; its converter is gLegendAlign.
    ''' </summary>
    <System.ComponentModel.Category("Change Legend"), _
        System.ComponentModel.DisplayName("Alignment"), _
        System.ComponentModel.Description("Set Legend Alignment"), _
        System.ComponentModel.TypeConverter(GetType(gLegendAlign))> _
    Public Property pgLegendAlign() As String
        Get
            Return LegendAlign
        End Get
        Set(ByVal Value As String)

            LegendAlign = Value
            frmMain.setLegendAlignment(LegendAlign)
        End Set
    End Property

    ''' <summary>
    ''' Legend placement, stored as text in LegendPlace and passed to setLegendPlace.
    ''' </summary>
    <System.ComponentModel.Category("Change Legend"), _
        System.ComponentModel.DisplayName("Placement"), _
        System.ComponentModel.Description("Set Legend Placement"), _
        System.ComponentModel.TypeConverter(GetType(gLegendPlace))> _
    Public Property pgLegendPlace() As String
        Get
            Return LegendPlace
        End Get
        Set(ByVal Value As String)

            LegendPlace = Value
            frmMain.setLegendPlace(LegendPlace)
        End Set
    End Property
    'End of UKFields legend appearance
    '*********************************************************************************************
    'Start of UKFields axis appearance
    '*********************************************************************************************
    <System.ComponentModel.Category("Change Axis Format"), _
        System.ComponentModel.DisplayName("Axis Font"), _
        System.ComponentModel.Description("Set Axis Font")> _
    Public Property pgAxisFont() As Font
        Get
            ' Returns the Axisfnt field built at construction. The same replace-on-set rule as the
            ' legend font applies.
            Return Axisfnt
        End Get
        Set(ByVal Value As Font)
            ' Replaces the whole Font reference; AxisFont and AxisFontSize keep their earlier
            ' values.
            Axisfnt = Value
            frmMain.setAxisFont(Axisfnt)
        End Set
    End Property

    ''' <summary>
    ''' Axis label colour, shared by both axes through the single ChartAxisLabelColor value.
    ''' </summary>
    <System.ComponentModel.Category("Change Axis Format"), _
        System.ComponentModel.DisplayName("Axis Label Colour"), _
        System.ComponentModel.Description("Select colour for Axis Labels")> _
    Public Property pgChartAxisLabelColor() As Color
        Get
            Return ChartAxisLabelColor
        End Get
        Set(ByVal Value As Color)

            ChartAxisLabelColor = Value
            frmMain.setAxisLabelColor(ChartAxisLabelColor)
        End Set
    End Property

    ''' <summary>
    ''' X axis line colour, separate from the X grid colour below.
    ''' </summary>
    <System.ComponentModel.Category("Change Axis Format"), _
        System.ComponentModel.DisplayName("X Axis Colour"), _
        System.ComponentModel.Description("Select colour for X Axis")> _
    Public Property pgChartXAxisColor() As Color
        Get
            Return ChartAxisXLineColor
        End Get
        Set(ByVal Value As Color)

            ChartAxisXLineColor = Value
            frmMain.setXAxisColor(ChartAxisXLineColor)
        End Set
    End Property

    ''' <summary>
    ''' Line style properties show a name from LineStyle and store its position 0..5. The gLineStyle
    ''' converter is named in the attribute.
    ''' </summary>
    <System.ComponentModel.Category("Change Axis Format"), _
        System.ComponentModel.DisplayName("X Axis Style"), _
        System.ComponentModel.Description("Set X Axis Style"), _
        System.ComponentModel.TypeConverter(GetType(gLineStyle))> _
    Public Property pgXAxisStyle() As String
        Get
            ' ChartAxisXLineStyle must be 0..5, the bounds of LineStyle, or reading throws
            ' IndexOutOfRangeException.
            Return LineStyle(ChartAxisXLineStyle)
        End Get
        Set(ByVal Value As String)
            ' The bound 5 matches the six LineStyle names. Example: "Dot" matches at n = 4, so
            ' setXAxisStyle(4) runs. An unknown name changes nothing.
            For n = 0 To 5
                If (Value = LineStyle(n)) Then
                    ChartAxisXLineStyle = n
                    frmMain.setXAxisStyle(ChartAxisXLineStyle)
                End If
            Next
        End Set
    End Property

    ''' <summary>
    ''' Width is passed through as text with no lookup. Any conversion to a number happens wherever
    ''' ChartAxisXLineWidth or setXAxisWidth takes it.
    ''' </summary>
    <System.ComponentModel.Category("Change Axis Format"), _
        System.ComponentModel.DisplayName("X Axis Width"), _
        System.ComponentModel.Description("Set X Axis Width"), _
        System.ComponentModel.TypeConverter(GetType(gSeriesDecimals))> _
    Public Property pgXAxisWidth() As String
        Get
            Return ChartAxisXLineWidth
        End Get
        Set(ByVal Value As String)
            ChartAxisXLineWidth = Value
            frmMain.setXAxisWidth(ChartAxisXLineWidth)
        End Set
    End Property

    ''' <summary>
    ''' X major grid line colour, stored apart from the X axis line colour.
    ''' </summary>
    <System.ComponentModel.Category("Change Axis Format"), _
        System.ComponentModel.DisplayName("X Grid Colour"), _
        System.ComponentModel.Description("Select colour for X Grid")> _
    Public Property pgXGridColor() As Color
        Get
            Return ChartAxisXMajorGridLineColor
        End Get
        Set(ByVal Value As Color)

            ChartAxisXMajorGridLineColor = Value
            frmMain.setXAxisGridColor(ChartAxisXMajorGridLineColor)
        End Set
    End Property

    ''' <summary>
    ''' X grid line style. Example: "Solid" matches at n = 5, the last entry.
    ''' </summary>
    <System.ComponentModel.Category("Change Axis Format"), _
        System.ComponentModel.DisplayName("X Grid Style"), _
        System.ComponentModel.Description("Set X Grid Style"), _
        System.ComponentModel.TypeConverter(GetType(gLineStyle))> _
    Public Property pgXGridStyle() As String
        Get
            Return LineStyle(ChartAxisXMajorGridLineStyle)
        End Get
        Set(ByVal Value As String)
            For n = 0 To 5
                If (Value = LineStyle(n)) Then
                    ChartAxisXMajorGridLineStyle = n
                    frmMain.setXGridStyle(ChartAxisXMajorGridLineStyle)
                End If
            Next
        End Set
    End Property

    ''' <summary>
    ''' X grid width, passed through as text like the axis width.
    ''' </summary>
    <System.ComponentModel.Category("Change Axis Format"), _
        System.ComponentModel.DisplayName("X Grid Width"), _
        System.ComponentModel.Description("Set X Grid Width"), _
        System.ComponentModel.TypeConverter(GetType(gSeriesDecimals))> _
    Public Property pgXGridWidth() As String
        Get
            Return ChartAxisXMajorGridLineWidth
        End Get
        Set(ByVal Value As String)
            ChartAxisXMajorGridLineWidth = Value
            frmMain.setXGridWidth(ChartAxisXMajorGridLineWidth)
        End Set
    End Property

    ''' <summary>
    ''' Y axis line colour, independent of the X axis colour.
    ''' </summary>
    <System.ComponentModel.Category("Change Axis Format"), _
        System.ComponentModel.DisplayName("Y Axis Colour"), _
        System.ComponentModel.Description("Select colour for Y Axis")> _
    Public Property pgChartYAxisColor() As Color
        Get
            Return ChartAxisYLineColor
        End Get
        Set(ByVal Value As Color)
            ChartAxisYLineColor = Value
            frmMain.setYAxisColor(ChartAxisYLineColor)
        End Set
    End Property

    ''' <summary>
    ''' Y axis line style. Example: "Dash" matches at n = 1.
    ''' </summary>
    <System.ComponentModel.Category("Change Axis Format"), _
        System.ComponentModel.DisplayName("Y Axis Style"), _
        System.ComponentModel.Description("Set Y Axis Style"), _
        System.ComponentModel.TypeConverter(GetType(gLineStyle))> _
    Public Property pgYAxisStyle() As String
        Get
            ' ChartAxisYLineStyle must stay in 0..5 for this lookup to succeed.
            Return LineStyle(ChartAxisYLineStyle)
        End Get
        Set(ByVal Value As String)
            For n = 0 To 5
                If (Value = LineStyle(n)) Then
                    ChartAxisYLineStyle = n
                    frmMain.setYAxisStyle(ChartAxisYLineStyle)
                End If
            Next
        End Set
    End Property

    ''' <summary>
    ''' Y axis width, passed through as text to setYAxisWidth.
    ''' </summary>
    <System.ComponentModel.Category("Change Axis Format"), _
        System.ComponentModel.DisplayName("Y Axis Width"), _
        System.ComponentModel.Description("Set Y Axis Width"), _
        System.ComponentModel.TypeConverter(GetType(gSeriesDecimals))> _
    Public Property pgYAxisWidth() As String
        Get
            Return ChartAxisYLineWidth
        End Get
        Set(ByVal Value As String)
            ChartAxisYLineWidth = Value
            frmMain.setYAxisWidth(ChartAxisYLineWidth)
        End Set
    End Property

    ''' <summary>
    ''' Y major grid line colour, applied through setYAxisGridColor.
    ''' </summary>
    <System.ComponentModel.Category("Change Axis Format"), _
        System.ComponentModel.DisplayName("Y Grid Colour"), _
        System.ComponentModel.Description("Select colour for Y Grid")> _
    Public Property pgYGridColor() As Color
        Get
            Return ChartAxisYMajorGridLineColor
        End Get
        Set(ByVal Value As Color)

            ChartAxisYMajorGridLineColor = Value
            frmMain.setYAxisGridColor(ChartAxisYMajorGridLineColor)
        End Set
    End Property

    ''' <summary>
    ''' Y grid line style. Example: "NotSet" matches at n = 0.
    ''' </summary>
    <System.ComponentModel.Category("Change Axis Format"), _
        System.ComponentModel.DisplayName("Y Grid Style"), _
        System.ComponentModel.Description("Set Y Grid Style"), _
        System.ComponentModel.TypeConverter(GetType(gLineStyle))> _
    Public Property pgyGridStyle() As String
        Get
            Return LineStyle(ChartAxisYMajorGridLineStyle)
        End Get
        Set(ByVal Value As String)
            For n = 0 To 5
                If (Value = LineStyle(n)) Then
                    ChartAxisYMajorGridLineStyle = n
                    frmMain.setYGridStyle(ChartAxisYMajorGridLineStyle)
                End If
            Next
        End Set
    End Property

    ''' <summary>
    ''' Y grid width, the last axis setting, passed through as text.
    ''' </summary>
    <System.ComponentModel.Category("Change Axis Format"), _
        System.ComponentModel.DisplayName("Y Grid Width"), _
        System.ComponentModel.Description("Set Y Grid Width"), _
        System.ComponentModel.TypeConverter(GetType(gSeriesDecimals))> _
    Public Property pgYGridWidth() As String
        Get
            Return ChartAxisYMajorGridLineWidth
        End Get
        Set(ByVal Value As String)
            ChartAxisYMajorGridLineWidth = Value
            frmMain.setYGridWidth(ChartAxisYMajorGridLineWidth)
        End Set
    End Property

    '*********************************************************************************************
    'Start of UKFields chart appearance
    '*********************************************************************************************
    <System.ComponentModel.Category("Change Chart Area"), _
        System.ComponentModel.DisplayName("Transparent Chart Area ?"), _
        System.ComponentModel.Description("Set Chart Area to Transparent ?")> _
    Public Property pgChartTransparent() As Boolean
        Get
            ' Returns the shared transparency flag as a plain Boolean, which the grid shows as a
            ' true/false choice.
            Return Transparent
        End Get
        Set(ByVal Value As Boolean)

            ' Stored before setChartTransparent runs, so frmMain sees the same flag in
            ' Transparent.
            Transparent = Value
            frmMain.setChartTransparent(Transparent)
        End Set
    End Property

    ''' <summary>
    ''' Chart area back colour, stored in ChartChartBackColor.
    ''' </summary>
    <System.ComponentModel.Category("Change Chart Area"), _
        System.ComponentModel.DisplayName("Back Colour"), _
        System.ComponentModel.Description("Set Chart Area Back Colour")> _
    Public Property pgChartChartBackColor() As Color
        Get
            Return ChartChartBackColor
        End Get
        Set(ByVal Value As Color)

            ChartChartBackColor = Value
            frmMain.setChartBackColor(ChartChartBackColor)
        End Set
    End Property

    ''' <summary>
    ''' Shown in the grid as the fore colour, but kept in ChartChartBackGradientEndColor and applied
    ''' through setChartGradForeColor.
    ''' </summary>
    <System.ComponentModel.Category("Change Chart Area"), _
        System.ComponentModel.DisplayName("Fore Colour"), _
        System.ComponentModel.Description("Set Chart Area Fore Colour")> _
    Public Property pgChartChartBackGradientEndColor() As Color
        Get
            Return ChartChartBackGradientEndColor
        End Get
        Set(ByVal Value As Color)

            ChartChartBackGradientEndColor = Value
            frmMain.setChartGradForeColor(ChartChartBackGradientEndColor)
        End Set
    End Property

    ''' <summary>
    ''' Gradient properties show a name from GradientStyle and store its position 0..7, with
    ''' gGradient as the converter.
    ''' </summary>
    <System.ComponentModel.Category("Change Chart Area"), _
        System.ComponentModel.DisplayName("Gradient Style"), _
        System.ComponentModel.Description("Set Chart Area Gradient Style"), _
        System.ComponentModel.TypeConverter(GetType(gGradient))> _
    Public Property pgChartChartBackGradientType() As String
        Get
            ' ChartChartBackGradientType must be 0..7, the bounds of GradientStyle, or reading
            ' throws IndexOutOfRangeException.
            Return GradientStyle(ChartChartBackGradientType)
        End Get
        Set(ByVal Value As String)
            ' The bound 7 matches the eight GradientStyle names. Example: "Center" matches at n =
            ' 3, so setChartBackStyle(3) runs.
            For n = 0 To 7
                If (Value = GradientStyle(n)) Then
                    ChartChartBackGradientType = n
                    frmMain.setChartBackStyle(ChartChartBackGradientType)
                End If
            Next
        End Set
    End Property

    ''' <summary>
    ''' Chart area shadow, kept as text in ChartShadowOffset and separate from the series shadow.
    ''' </summary>
    <System.ComponentModel.Category("Change Chart Area"), _
        System.ComponentModel.DisplayName("Shadow Depth"), _
        System.ComponentModel.Description("Set Chart Area Shadow Depth"), _
        System.ComponentModel.TypeConverter(GetType(ShadowDepth))> _
    Public Property pgChartShadowOffset() As String
        Get
            Return ChartShadowOffset
        End Get
        Set(ByVal Value As String)

            ChartShadowOffset = Value
            frmMain.setChartShadow(ChartShadowOffset)
        End Set
    End Property

    '*********************************************************************************************
    'Start of UKFields chart border appearance
    '*********************************************************************************************
    <System.ComponentModel.Category("Change Chart Border"), _
        System.ComponentModel.DisplayName("Border Colour"), _
        System.ComponentModel.Description("Set Chart Area Border Colour")> _
    Public Property pgChartBorderColor() As Color
        Get
            ' Border colour, distinct from the border back and fore colours further down.
            Return ChartBorderColor
        End Get
        Set(ByVal Value As Color)

            ChartBorderColor = Value
            frmMain.setChartBorderColor(ChartBorderColor)
        End Set
    End Property

    ''' <summary>
    ''' Border line style, using the same LineStyle list as the axes. Example: "DashDotDot" matches
    ''' at n = 3.
    ''' </summary>
    <System.ComponentModel.Category("Change Chart Border"), _
        System.ComponentModel.DisplayName("Border Style"), _
        System.ComponentModel.Description("Set Chart Area Border Style"), _
        System.ComponentModel.TypeConverter(GetType(gLineStyle))> _
    Public Property pgChartBorderStyle() As String
        Get
            Return LineStyle(ChartBorderStyle)
        End Get
        Set(ByVal Value As String)
            ' Stops at 5 like the other LineStyle searches; a name outside the list leaves
            ' ChartBorderStyle unchanged.
            For n = 0 To 5
                If (Value = LineStyle(n)) Then
                    ChartBorderStyle = n
                    frmMain.setChartBorderStyle(ChartBorderStyle)
                End If
            Next
        End Set
    End Property

    ''' <summary>
    ''' Border width, passed through as text to setChartBorderWidth.
    ''' </summary>
    <System.ComponentModel.Category("Change Chart Border"), _
        System.ComponentModel.DisplayName("Border Width"), _
        System.ComponentModel.Description("Set Chart Area Border Width"), _
        System.ComponentModel.TypeConverter(GetType(gSeriesDecimals))> _
    Public Property pgChartBorderWidth() As String
        Get
            Return ChartBorderWidth
        End Get
        Set(ByVal Value As String)
            ChartBorderWidth = Value
            frmMain.setChartBorderWidth(ChartBorderWidth)
        End Set
    End Property

    ''' <summary>
    ''' Border back colour, kept in ChartBackColor. Note that it is the chart area's back colour
    ''' that lives in ChartChartBackColor.
    ''' </summary>
    <System.ComponentModel.Category("Change Chart Border"), _
        System.ComponentModel.DisplayName("Border Back Colour"), _
        System.ComponentModel.Description("Set Chart Border Back Colour")> _
    Public Property pgChartBackColor() As Color
        Get
            Return ChartBackColor
        End Get
        Set(ByVal Value As Color)

            ChartBackColor = Value
            frmMain.setChartBorderBackColor(ChartBackColor)
        End Set
    End Property

    ''' <summary>
    ''' Border fore colour, kept in ChartBackGradientEndColor and applied through
    ''' setChartBorderForeColor.
    ''' </summary>
    <System.ComponentModel.Category("Change Chart Border"), _
        System.ComponentModel.DisplayName("Border Fore Colour"), _
        System.ComponentModel.Description("Set Chart Border Fore Colour")> _
    Public Property pgChartBackGradientEndColor() As Color
        Get
            Return ChartBackGradientEndColor
        End Get
        Set(ByVal Value As Color)

            ChartBackGradientEndColor = Value
            frmMain.setChartBorderForeColor(ChartBackGradientEndColor)
        End Set
    End Property

    ''' <summary>
    ''' Uses the same GradientStyle list as the chart area but stores into ChartBackGradientType, so
    ''' the area and border gradients are set independently. Example: "TopBottom" matches at n = 2.
    ''' </summary>
    <System.ComponentModel.Category("Change Chart Border"), _
        System.ComponentModel.DisplayName("Border Gradient Type"), _
        System.ComponentModel.Description("Set Chart Border Gradient Type"), _
        System.ComponentModel.TypeConverter(GetType(gGradient))> _
    Public Property pgChartBackGradientType() As String
        Get
            Return GradientStyle(ChartBackGradientType)
        End Get
        Set(ByVal Value As String)
            For n = 0 To 7
                If (Value = GradientStyle(n)) Then
                    ChartBackGradientType = n
                    frmMain.setChartBorderBackStyle(ChartBackGradientType)
                End If
            Next
        End Set
    End Property
    'End of UKFields chart border appearance
    '*********************************************************************************************

End Class
