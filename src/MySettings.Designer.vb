Option Strict On
Option Explicit On


Namespace My

<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "9.0.0.0"), _
 Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
Partial Friend NotInheritable Class MySettings
    Inherits Global.System.Configuration.ApplicationSettingsBase

    Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
    Private Shared addedHandler As Boolean

    Private Shared addedHandlerLockObject As New Object

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
        If My.Application.SaveMySettingsOnExit Then
            My.Settings.Save()
        End If
    End Sub
#End If
#End Region

    Public Shared ReadOnly Property [Default]() As MySettings
        Get

#If _MyType = "WindowsForms" Then
                   If Not addedHandler Then
                        SyncLock addedHandlerLockObject
                            If Not addedHandler Then
                                AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                                addedHandler = True
                            End If
                        End SyncLock
                    End If
#End If
            Return defaultInstance
        End Get
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("1")> _
    Public Property TreeSortType() As Integer
        Get
            Return CType(Me("TreeSortType"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("TreeSortType") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("0")> _
    Public Property UKFieldsUnits() As Integer
        Get
            Return CType(Me("UKFieldsUnits"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("UKFieldsUnits") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Thistle")> _
    Public Property ResultBoxColor() As Global.System.Drawing.Color
        Get
            Return CType(Me("ResultBoxColor"), Global.System.Drawing.Color)
        End Get
        Set(ByVal value As Global.System.Drawing.Color)
            Me("ResultBoxColor") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Microsoft Sans Serif")> _
    Public Property AxisFont() As String
        Get
            Return CType(Me("AxisFont"), String)
        End Get
        Set(ByVal value As String)
            Me("AxisFont") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Inside")> _
    Public Property LegendPlace() As String
        Get
            Return CType(Me("LegendPlace"), String)
        End Get
        Set(ByVal value As String)
            Me("LegendPlace") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Center")> _
    Public Property LegendAlign() As String
        Get
            Return CType(Me("LegendAlign"), String)
        End Get
        Set(ByVal value As String)
            Me("LegendAlign") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Top")> _
    Public Property LegendDock() As String
        Get
            Return CType(Me("LegendDock"), String)
        End Get
        Set(ByVal value As String)
            Me("LegendDock") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Row")> _
    Public Property LegendType() As String
        Get
            Return CType(Me("LegendType"), String)
        End Get
        Set(ByVal value As String)
            Me("LegendType") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("7")> _
    Public Property MarkerSize() As String
        Get
            Return CType(Me("MarkerSize"), String)
        End Get
        Set(ByVal value As String)
            Me("MarkerSize") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("False")> _
    Public Property Transparent() As Boolean
        Get
            Return CType(Me("Transparent"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("Transparent") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("White")> _
    Public Property BackColor() As Global.System.Drawing.Color
        Get
            Return CType(Me("BackColor"), Global.System.Drawing.Color)
        End Get
        Set(ByVal value As Global.System.Drawing.Color)
            Me("BackColor") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("White")> _
    Public Property ChartBackColor() As Global.System.Drawing.Color
        Get
            Return CType(Me("ChartBackColor"), Global.System.Drawing.Color)
        End Get
        Set(ByVal value As Global.System.Drawing.Color)
            Me("ChartBackColor") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("AntiqueWhite")> _
    Public Property BackGradientEndColor() As Global.System.Drawing.Color
        Get
            Return CType(Me("BackGradientEndColor"), Global.System.Drawing.Color)
        End Get
        Set(ByVal value As Global.System.Drawing.Color)
            Me("BackGradientEndColor") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("White")> _
    Public Property ChartBackGradientEndColor() As Global.System.Drawing.Color
        Get
            Return CType(Me("ChartBackGradientEndColor"), Global.System.Drawing.Color)
        End Get
        Set(ByVal value As Global.System.Drawing.Color)
            Me("ChartBackGradientEndColor") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("8")> _
    Public Property AxisFontSize() As Single
        Get
            Return CType(Me("AxisFontSize"), Single)
        End Get
        Set(ByVal value As Single)
            Me("AxisFontSize") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("3")> _
    Public Property BackGradientType() As Integer
        Get
            Return CType(Me("BackGradientType"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("BackGradientType") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("0")> _
    Public Property ChartBackGradientType() As Integer
        Get
            Return CType(Me("ChartBackGradientType"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("ChartBackGradientType") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Black")> _
    Public Property BorderColor() As Global.System.Drawing.Color
        Get
            Return CType(Me("BorderColor"), Global.System.Drawing.Color)
        End Get
        Set(ByVal value As Global.System.Drawing.Color)
            Me("BorderColor") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("5")> _
    Public Property BorderStyle() As Integer
        Get
            Return CType(Me("BorderStyle"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("BorderStyle") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("1")> _
    Public Property BorderWidth() As Integer
        Get
            Return CType(Me("BorderWidth"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("BorderWidth") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("4")> _
    Public Property ShadowOffset() As Integer
        Get
            Return CType(Me("ShadowOffset"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("ShadowOffset") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Firebrick")> _
    Public Property LabelColor() As Global.System.Drawing.Color
        Get
            Return CType(Me("LabelColor"), Global.System.Drawing.Color)
        End Get
        Set(ByVal value As Global.System.Drawing.Color)
            Me("LabelColor") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Firebrick")> _
    Public Property AxisLabelColor() As Global.System.Drawing.Color
        Get
            Return CType(Me("AxisLabelColor"), Global.System.Drawing.Color)
        End Get
        Set(ByVal value As Global.System.Drawing.Color)
            Me("AxisLabelColor") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Black")> _
    Public Property XAxisColor() As Global.System.Drawing.Color
        Get
            Return CType(Me("XAxisColor"), Global.System.Drawing.Color)
        End Get
        Set(ByVal value As Global.System.Drawing.Color)
            Me("XAxisColor") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("5")> _
    Public Property XAxisStyle() As Integer
        Get
            Return CType(Me("XAxisStyle"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("XAxisStyle") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("1")> _
    Public Property XAxisWidth() As Integer
        Get
            Return CType(Me("XAxisWidth"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("XAxisWidth") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Black")> _
    Public Property YAxisColor() As Global.System.Drawing.Color
        Get
            Return CType(Me("YAxisColor"), Global.System.Drawing.Color)
        End Get
        Set(ByVal value As Global.System.Drawing.Color)
            Me("YAxisColor") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("5")> _
    Public Property YAxisStyle() As Integer
        Get
            Return CType(Me("YAxisStyle"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("YAxisStyle") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("1")> _
    Public Property YAxisWidth() As Integer
        Get
            Return CType(Me("YAxisWidth"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("YAxisWidth") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Silver")> _
    Public Property XGridColor() As Global.System.Drawing.Color
        Get
            Return CType(Me("XGridColor"), Global.System.Drawing.Color)
        End Get
        Set(ByVal value As Global.System.Drawing.Color)
            Me("XGridColor") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("4")> _
    Public Property XGridStyle() As Integer
        Get
            Return CType(Me("XGridStyle"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("XGridStyle") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("1")> _
    Public Property XGridWidth() As Integer
        Get
            Return CType(Me("XGridWidth"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("XGridWidth") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Silver")> _
    Public Property YGridColor() As Global.System.Drawing.Color
        Get
            Return CType(Me("YGridColor"), Global.System.Drawing.Color)
        End Get
        Set(ByVal value As Global.System.Drawing.Color)
            Me("YGridColor") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("4")> _
    Public Property YGridStyle() As Integer
        Get
            Return CType(Me("YGridStyle"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("YGridStyle") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("1")> _
    Public Property YGridWidth() As Integer
        Get
            Return CType(Me("YGridWidth"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("YGridWidth") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Cumulative")> _
    Public Property chartTimeDisplayY2() As String
        Get
            Return CType(Me("chartTimeDisplayY2"), String)
        End Get
        Set(ByVal value As String)
            Me("chartTimeDisplayY2") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Linear")> _
    Public Property chartTimeYAxisUnits() As String
        Get
            Return CType(Me("chartTimeYAxisUnits"), String)
        End Get
        Set(ByVal value As String)
            Me("chartTimeYAxisUnits") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Linear")> _
    Public Property chartTimeY2AxisUnits() As String
        Get
            Return CType(Me("chartTimeY2AxisUnits"), String)
        End Get
        Set(ByVal value As String)
            Me("chartTimeY2AxisUnits") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("None")> _
    Public Property chartCumDisplayY2() As String
        Get
            Return CType(Me("chartCumDisplayY2"), String)
        End Get
        Set(ByVal value As String)
            Me("chartCumDisplayY2") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Linear")> _
    Public Property chartCumYAxisUnits() As String
        Get
            Return CType(Me("chartCumYAxisUnits"), String)
        End Get
        Set(ByVal value As String)
            Me("chartCumYAxisUnits") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Linear")> _
    Public Property chartCumY2AxisUnits() As String
        Get
            Return CType(Me("chartCumY2AxisUnits"), String)
        End Get
        Set(ByVal value As String)
            Me("chartCumY2AxisUnits") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("3")> _
    Public Property MarkerOilRate() As Integer
        Get
            Return CType(Me("MarkerOilRate"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("MarkerOilRate") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("3")> _
    Public Property MarkerGasRate() As Integer
        Get
            Return CType(Me("MarkerGasRate"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("MarkerGasRate") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("3")> _
    Public Property MarkerWaterRate() As Integer
        Get
            Return CType(Me("MarkerWaterRate"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("MarkerWaterRate") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("3")> _
    Public Property MarkerLiquidRate() As Integer
        Get
            Return CType(Me("MarkerLiquidRate"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("MarkerLiquidRate") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("3")> _
    Public Property MarkerWatInjRate() As Integer
        Get
            Return CType(Me("MarkerWatInjRate"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("MarkerWatInjRate") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("0")> _
    Public Property MarkerOilCum() As Integer
        Get
            Return CType(Me("MarkerOilCum"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("MarkerOilCum") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("0")> _
    Public Property MarkerGasCum() As Integer
        Get
            Return CType(Me("MarkerGasCum"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("MarkerGasCum") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("0")> _
    Public Property MarkerWaterCum() As Integer
        Get
            Return CType(Me("MarkerWaterCum"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("MarkerWaterCum") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("0")> _
    Public Property MarkerLiquidCum() As Integer
        Get
            Return CType(Me("MarkerLiquidCum"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("MarkerLiquidCum") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("0")> _
    Public Property MarkerWatInjCum() As Integer
        Get
            Return CType(Me("MarkerWatInjCum"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("MarkerWatInjCum") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("0")> _
    Public Property MarkerOilcut() As Integer
        Get
            Return CType(Me("MarkerOilcut"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("MarkerOilcut") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("0")> _
    Public Property MarkerWatercut() As Integer
        Get
            Return CType(Me("MarkerWatercut"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("MarkerWatercut") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("0")> _
    Public Property MarkerWOR() As Integer
        Get
            Return CType(Me("MarkerWOR"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("MarkerWOR") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("0")> _
    Public Property MarkerGOR() As Integer
        Get
            Return CType(Me("MarkerGOR"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("MarkerGOR") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("0")> _
    Public Property MarkerCGR() As Integer
        Get
            Return CType(Me("MarkerCGR"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("MarkerCGR") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("0")> _
    Public Property MarkerWGR() As Integer
        Get
            Return CType(Me("MarkerWGR"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("MarkerWGR") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Green")> _
    Public Property ColorOilRate() As Global.System.Drawing.Color
        Get
            Return CType(Me("ColorOilRate"), Global.System.Drawing.Color)
        End Get
        Set(ByVal value As Global.System.Drawing.Color)
            Me("ColorOilRate") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Red")> _
    Public Property ColorGasRate() As Global.System.Drawing.Color
        Get
            Return CType(Me("ColorGasRate"), Global.System.Drawing.Color)
        End Get
        Set(ByVal value As Global.System.Drawing.Color)
            Me("ColorGasRate") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Black")> _
    Public Property ColorRegression() As Global.System.Drawing.Color
        Get
            Return CType(Me("ColorRegression"), Global.System.Drawing.Color)
        End Get
        Set(ByVal value As Global.System.Drawing.Color)
            Me("ColorRegression") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("5")> _
    Public Property MarkerRegression() As Integer
        Get
            Return CType(Me("MarkerRegression"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("MarkerRegression") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("1")> _
    Public Property SeriesShadowOffset() As Integer
        Get
            Return CType(Me("SeriesShadowOffset"), Integer)
        End Get
        Set(ByVal value As Integer)
            Me("SeriesShadowOffset") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Blue")> _
    Public Property ColorWGR() As Global.System.Drawing.Color
        Get
            Return CType(Me("ColorWGR"), Global.System.Drawing.Color)
        End Get
        Set(ByVal value As Global.System.Drawing.Color)
            Me("ColorWGR") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Green")> _
    Public Property ColorCGR() As Global.System.Drawing.Color
        Get
            Return CType(Me("ColorCGR"), Global.System.Drawing.Color)
        End Get
        Set(ByVal value As Global.System.Drawing.Color)
            Me("ColorCGR") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Red")> _
    Public Property ColorGOR() As Global.System.Drawing.Color
        Get
            Return CType(Me("ColorGOR"), Global.System.Drawing.Color)
        End Get
        Set(ByVal value As Global.System.Drawing.Color)
            Me("ColorGOR") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Cyan")> _
    Public Property ColorWOR() As Global.System.Drawing.Color
        Get
            Return CType(Me("ColorWOR"), Global.System.Drawing.Color)
        End Get
        Set(ByVal value As Global.System.Drawing.Color)
            Me("ColorWOR") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Cyan")> _
    Public Property ColorWatercut() As Global.System.Drawing.Color
        Get
            Return CType(Me("ColorWatercut"), Global.System.Drawing.Color)
        End Get
        Set(ByVal value As Global.System.Drawing.Color)
            Me("ColorWatercut") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Red")> _
    Public Property ColorOilcut() As Global.System.Drawing.Color
        Get
            Return CType(Me("ColorOilcut"), Global.System.Drawing.Color)
        End Get
        Set(ByVal value As Global.System.Drawing.Color)
            Me("ColorOilcut") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Teal")> _
    Public Property ColorWatInjCum() As Global.System.Drawing.Color
        Get
            Return CType(Me("ColorWatInjCum"), Global.System.Drawing.Color)
        End Get
        Set(ByVal value As Global.System.Drawing.Color)
            Me("ColorWatInjCum") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("DarkViolet")> _
    Public Property ColorLiquidCum() As Global.System.Drawing.Color
        Get
            Return CType(Me("ColorLiquidCum"), Global.System.Drawing.Color)
        End Get
        Set(ByVal value As Global.System.Drawing.Color)
            Me("ColorLiquidCum") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("DarkBlue")> _
    Public Property ColorWaterCum() As Global.System.Drawing.Color
        Get
            Return CType(Me("ColorWaterCum"), Global.System.Drawing.Color)
        End Get
        Set(ByVal value As Global.System.Drawing.Color)
            Me("ColorWaterCum") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Firebrick")> _
    Public Property ColorGasCum() As Global.System.Drawing.Color
        Get
            Return CType(Me("ColorGasCum"), Global.System.Drawing.Color)
        End Get
        Set(ByVal value As Global.System.Drawing.Color)
            Me("ColorGasCum") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Lime")> _
    Public Property ColorOilCum() As Global.System.Drawing.Color
        Get
            Return CType(Me("ColorOilCum"), Global.System.Drawing.Color)
        End Get
        Set(ByVal value As Global.System.Drawing.Color)
            Me("ColorOilCum") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Cyan")> _
    Public Property ColorWatInjRate() As Global.System.Drawing.Color
        Get
            Return CType(Me("ColorWatInjRate"), Global.System.Drawing.Color)
        End Get
        Set(ByVal value As Global.System.Drawing.Color)
            Me("ColorWatInjRate") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Purple")> _
    Public Property ColorLiquidRate() As Global.System.Drawing.Color
        Get
            Return CType(Me("ColorLiquidRate"), Global.System.Drawing.Color)
        End Get
        Set(ByVal value As Global.System.Drawing.Color)
            Me("ColorLiquidRate") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Blue")> _
    Public Property ColorWaterRate() As Global.System.Drawing.Color
        Get
            Return CType(Me("ColorWaterRate"), Global.System.Drawing.Color)
        End Get
        Set(ByVal value As Global.System.Drawing.Color)
            Me("ColorWaterRate") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Microsoft Sans Serif")> _
    Public Property LegendFont() As String
        Get
            Return CType(Me("LegendFont"), String)
        End Get
        Set(ByVal value As String)
            Me("LegendFont") = value
        End Set
    End Property

    <Global.System.Configuration.UserScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("8")> _
    Public Property LegendFontSize() As Single
        Get
            Return CType(Me("LegendFontSize"), Single)
        End Get
        Set(ByVal value As Single)
            Me("LegendFontSize") = value
        End Set
    End Property

End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
        Friend ReadOnly Property Settings() As Global.UKFields.My.MySettings
            Get
                Return Global.UKFields.My.MySettings.Default
            End Get
        End Property
    End Module

End Namespace
