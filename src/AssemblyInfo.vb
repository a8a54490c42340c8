Imports System.Reflection

''' <summary>
''' The program's own assembly attributes, as the About box shows them.
''' </summary>
Public Class AssemblyInfo
    Private ReadOnly myAssembly As Assembly = Assembly.GetExecutingAssembly()

    Public ReadOnly Property Title() As String
        Get
            Return CType(Attribute.GetCustomAttribute(myAssembly, GetType(AssemblyTitleAttribute)), AssemblyTitleAttribute).Title
        End Get
    End Property

    Public ReadOnly Property Description() As String
        Get
            Return CType(Attribute.GetCustomAttribute(myAssembly, GetType(AssemblyDescriptionAttribute)), AssemblyDescriptionAttribute).Description
        End Get
    End Property
End Class
