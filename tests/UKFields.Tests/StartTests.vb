Imports Xunit

Public Class StartTests
    <Fact>
    Public Sub FieldsTreeListsTheSampleFieldsByLocation()
        Dim names As New List(Of String)
        OnUi(Sub()
                 Dim tree As TreeView = Field(Main(), "FieldView")
                 For Each location As TreeNode In tree.Nodes
                     names.Add(location.Text)
                 Next
             End Sub)
        Assert.Contains("Central North Sea", names)
        Assert.Contains("Southern North Sea", names)
    End Sub
End Class
