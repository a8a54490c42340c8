Imports System.IO
Imports Xunit

''' <summary>
''' Rules the jobs rest on: the INI file that keeps each field's saved settings (read by Query,
''' written by the decline and regression steps) and the file check used before the help file.
''' </summary>
Public Class SupportTests

    <Fact>
    Public Sub IniReadGivesTheDefaultForAMissingFileSectionOrKey()
        Dim folder As String = NewFolder()
        Try
            Dim ini As New UKFields.INIHandler.INI(Path.Combine(folder, "UKFields.ini"))
            Assert.Equal("none", ini.Read("Dunmere", "Bo", "none"))
            File.WriteAllLines(Path.Combine(folder, "UKFields.ini"), {"[Dunmere]", "Bo = 1.2", "[Halverton]", "Bw=1.0"})
            ' Section and key match without regard to case; the value is trimmed.
            Assert.Equal("1.2", ini.Read("DUNMERE", "bo", "none"))
            Assert.Equal("none", ini.Read("Dunmere", "Bw", "none"))
            Assert.Equal("none", ini.Read("Ashcombe", "Bo", "none"))
        Finally
            Directory.Delete(folder, True)
        End Try
    End Sub

    <Fact>
    Public Sub IniSaveCreatesFileSectionAndKeyAndReplacesOnlyTheKeyGiven()
        Dim folder As String = NewFolder()
        Try
            Dim file As String = Path.Combine(folder, "UKFields.ini")
            Dim ini As New UKFields.INIHandler.INI(file)
            ini.Save("Dunmere", "Bo", "1.2")
            ini.Save("Halverton", "Bw", "1.0")
            ini.Save("Dunmere", "Bw", "1.1")
            ini.Save("Dunmere", "Bo", "1.3")
            Assert.Equal({"[Dunmere]", "Bo=1.3", "Bw=1.1", "[Halverton]", "Bw=1.0"}, IO.File.ReadAllLines(file))
        Finally
            Directory.Delete(folder, True)
        End Try
    End Sub

    <Fact>
    Public Sub FileExistsIsFalseForAMissingFileWithoutMakingItAndTrueForAnExistingOne()
        Dim folder As String = NewFolder()
        Try
            Dim missing As String = Path.Combine(folder, "UKfieldshelp.chm")
            Assert.False(UKFields.Shared_Variables.FileExists(missing))
            Assert.False(File.Exists(missing))
            Dim existing As String = Path.Combine(folder, "UKFields.ini")
            File.WriteAllText(existing, "")
            Assert.True(UKFields.Shared_Variables.FileExists(existing))
        Finally
            Directory.Delete(folder, True)
        End Try
    End Sub

    Private Shared Function NewFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Return folder
    End Function
End Class

''' <summary>The About box and the licence agreement it links to.</summary>
Public Class AboutTests

    <Fact>
    Public Sub AboutBoxShowsTheAssemblyTitleDescriptionAndVersion()
        Dim shown As String() = Nothing
        Dim said As List(Of String) = Answering(Sub()
                                                    Dim about As New UKFields.frmAbout
                                                    about.Show()
                                                    shown = {about.lblTitle.Text, about.lblDescription.Text, about.lblVersion.Text}
                                                    about.Close()
                                                End Sub)
        Assert.Empty(said)
        ' AssemblyTitle and Description of src/UKFields.vbproj; VERSIONNumber is 1.
        Assert.Equal({"UKFields", "UK oil and gas field production analysis", "Version 1"}, shown)
    End Sub

    <Fact>
    Public Sub AboutBoxLinkOpensTheLicenceAgreementWithItsText()
        Dim about As UKFields.frmAbout = Nothing
        OnUi(Sub()
                 about = New UKFields.frmAbout
                 about.Show()
             End Sub)
        Try
            Dim said As List(Of String) = Answering(Sub() Run(about, "LinkLabel2_LinkClicked", about.LinkLabel2, Nothing))
            Assert.Contains("END-USER LICENSE AGREEMENT FOR LARCHMONT SYSTEMS LIMITED SOFTWARE", Assert.Single(said))
            Assert.Contains("please visit Larchmont Systems on the World Wide Web at http://www.larchmont.example.", said(0))
        Finally
            OnUi(Sub() about.Close())
        End Try
    End Sub
End Class
