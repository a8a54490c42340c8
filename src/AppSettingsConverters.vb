Imports System.ComponentModel

''' <summary>
''' The drop-down lists of the options grid, named by AppSettings' TypeConverter attributes. Each
''' offers only its own strings, in the order whose index the AppSettings setter passes on.
''' </summary>
Public MustInherit Class ListConverter
    Inherits StringConverter
    ''' <summary>
    ''' The choices array is kept as passed and handed to every list the grid asks for, so its order
    ''' fixes each string's index.
    ''' </summary>
    Private ReadOnly myChoices As String()

    ''' <summary>
    ''' Protected, so only the subclasses below supply choices. Each subclass has a public
    ''' parameterless constructor because a TypeConverter attribute names the converter by type and
    ''' has it created for it.
    ''' </summary>
    Protected Sub New(ByVal ParamArray choices As String())
        myChoices = choices
    End Sub

    ''' <summary>
    ''' True makes the property grid offer a drop-down for the property.
    ''' </summary>
    Public Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' True makes the list exclusive, so the grid offers only these strings and no free text.
    ''' </summary>
    Public Overrides Function GetStandardValuesExclusive(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' A new collection is built on each call, from the same array.
    ''' </summary>
    Public Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As StandardValuesCollection
        Return New StandardValuesCollection(myChoices)
    End Function
End Class

Public Class gAppUnits
    Inherits ListConverter
    Public Sub New()
        MyBase.New("Oilfield", "Metric")
    End Sub
End Class

Public Class gFieldSort
    Inherits ListConverter
    Public Sub New()
        MyBase.New("Alphabetical Sort", "Location Sort")
    End Sub
End Class

Public Class gMarkerStyle
    Inherits ListConverter
    Public Sub New()
        MyBase.New("None", "Square", "Circle", "Diamond", "Triangle", "Cross", "4 point star", "5 point star", "6 point star", "10 point star")
    End Sub
End Class

Public Class gLineStyle
    Inherits ListConverter
    Public Sub New()
        MyBase.New("NotSet", "Dash", "DashDot", "DashDotDot", "Dot", "Solid")
    End Sub
End Class

Public Class gGradient
    Inherits ListConverter
    Public Sub New()
        MyBase.New("None", "LeftRight", "TopBottom", "Center", "DiagonalLeft", "DiagonalRight", "HorizontalCenter", "VerticalCenter")
    End Sub
End Class

Public Class gLegendType
    Inherits ListConverter
    Public Sub New()
        MyBase.New("Row", "Column", "Table")
    End Sub
End Class

Public Class gLegendDock
    Inherits ListConverter
    Public Sub New()
        MyBase.New("Top", "Bottom", "Left", "Right")
    End Sub
End Class

Public Class gLegendAlign
    Inherits ListConverter
    Public Sub New()
        MyBase.New("Near", "Center", "Far")
    End Sub
End Class

Public Class gLegendPlace
    Inherits ListConverter
    Public Sub New()
        MyBase.New("Inside", "Outside")
    End Sub
End Class

''' <summary>Line and border widths in pixels.</summary>
Public Class gSeriesDecimals
    Inherits ListConverter
    Public Sub New()
        ' The strings are digits but still text, and each index is one less than its width: index
        ' 0 is "1" and index 4 is "5".
        MyBase.New("1", "2", "3", "4", "5")
    End Sub
End Class

''' <summary>Shadow offsets in pixels; 0 draws no shadow.</summary>
Public Class ShadowDepth
    Inherits ListConverter
    Public Sub New()
        ' Here the index equals the offset, so index 0 is "0" and index 5 is "5".
        MyBase.New("0", "1", "2", "3", "4", "5")
    End Sub
End Class
