Imports System.IO
Imports Xunit

''' <summary>
''' Rules the jobs rest on: the INI file that keeps each field's saved settings (read by Query,
''' written by the decline and regression steps) and the file check used before the help file.
''' </summary>
Public Class SupportTests

    <Fact>
    Public Sub IniReadGivesTheDefaultForAMissingFileSectionOrKey()
        ' Each test works in a fresh temporary folder from NewFolder, and the Finally block
        ' deletes it even when an assertion fails.
        Dim folder As String = NewFolder()
        Try
            ' The handler is built before the file exists, so the first Read shows that a missing
            ' file gives the default rather than an error.
            Dim ini As New UKFields.INIHandler.INI(Path.Combine(folder, "UKFields.ini"))
            Assert.Equal("none", ini.Read("Dunmere", "Bo", "none"))
            ' The file is written after the handler and its first Read, and the later Reads see
            ' the new content, so nothing is kept from before the file existed.
            File.WriteAllLines(Path.Combine(folder, "UKFields.ini"), {"[Dunmere]", "Bo = 1.2", "[Halverton]", "Bw=1.0"})
            ' Section and key match without regard to case; the value is trimmed.
            Assert.Equal("1.2", ini.Read("DUNMERE", "bo", "none"))
            ' Bw exists only under Halverton, so a key found in another section still gives the
            ' default.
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
            ' The first Save creates the file, and the second adds a new section after the first.
            ini.Save("Dunmere", "Bo", "1.2")
            ini.Save("Halverton", "Bw", "1.0")
            ' Bw goes into the existing Dunmere section, above the Halverton header, not at the
            ' end of the file.
            ini.Save("Dunmere", "Bw", "1.1")
            ' Saving Bo again rewrites it in place, keeping its position and leaving Bw and the
            ' other section untouched.
            ini.Save("Dunmere", "Bo", "1.3")
            ' The expected lines show keys written as key=value with no spaces, unlike the spaced
            ' form that Read accepts.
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
            ' This is the help file name that the F1 test expects to be reported missing.
            Assert.False(UKFields.Shared_Variables.FileExists(missing))
            ' The second check shows that FileExists only tests for the file and does not create
            ' it.
            Assert.False(File.Exists(missing))
            Dim existing As String = Path.Combine(folder, "UKFields.ini")
            ' An empty file still counts as existing.
            File.WriteAllText(existing, "")
            Assert.True(UKFields.Shared_Variables.FileExists(existing))
        Finally
            Directory.Delete(folder, True)
        End Try
    End Sub

    Private Shared Function NewFolder() As String
        ' GetRandomFileName gives each call its own folder, so tests never share an INI file.
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Return folder
    End Function
End Class

''' <summary>The ribbon's About and Exit buttons, and the licence agreement the About box links to.</summary>
Public Class AboutTests

    <Fact>
    Public Sub AboutButtonShowsTheAssemblyTitleDescriptionAndVersion()
        Dim form As UKFields.frmMain = Main()
        Dim said As List(Of String) = Answering(Sub() form.AboutButton.PerformClick())
        ' AssemblyTitle and Description of src/UKFields.vbproj; VERSIONNumber is 1.
        Dim about As String = Assert.Single(said)
        ' Assert.Single above requires exactly one message, and each part of the About text is
        ' then looked for within it.
        Assert.Contains("UKFields", about)
        Assert.Contains("UK oil and gas field production analysis", about)
        Assert.Contains("Version 1", about)
    End Sub

    <Fact>
    Public Sub ExitButtonClosesTheWindow()
        Dim closed As Boolean
        OnUi(Sub()
                 Dim second As New UKFields.frmMain
                 Try
                     ' Reading Handle creates the window before the click, so there is a real
                     ' window to close and FormClosed can be raised.
                     Dim h As IntPtr = second.Handle
                     AddHandler second.FormClosed, Sub() closed = True
                     Run(second, "LoadData")
                     second.ExitButton.PerformClick()
                 Finally
                     ' Dispose sits in Finally so the second form is freed even if the click
                     ' throws.
                     second.Dispose()
                 End Try
             End Sub)
        Assert.True(closed)
    End Sub

    <Fact>
    Public Sub F1KeyReportsTheMissingHelpFile()
        Dim form As UKFields.frmMain = Main()
        ' The key goes to the fields tree, as when the window has focus, and passes up to the form.
        Dim said As List(Of String) = Answering(Sub()
                                                    Dim tree As TreeView = Field(form, "FieldView")
                                                    ' The message is addressed to the tree's handle with
                                                    ' Keys.F1 as its parameter, so it starts at the tree
                                                    ' and must pass up to the form.
                                                    tree.PreProcessMessage(Message.Create(tree.Handle, &H100, New IntPtr(Keys.F1), IntPtr.Zero))
                                                End Sub)
        Assert.Contains("Error loading help file UKfieldshelp.chm", Assert.Single(said))
    End Sub

    <Fact>
    Public Sub AboutBoxLinkOpensTheLicenceAgreementWithItsText()
        Dim about As UKFields.frmAbout = Nothing
        OnUi(Sub()
                 about = New UKFields.frmAbout
                 about.Show()
             End Sub)
        Try
            ' The click handler is invoked with LinkLabel2 as sender and no event arguments.
            Dim said As List(Of String) = Answering(Sub() Run(about, "LinkLabel2_LinkClicked", about.LinkLabel2, Nothing))
            Assert.Contains("END-USER LICENSE AGREEMENT FOR LARCHMONT SYSTEMS LIMITED SOFTWARE", Assert.Single(said))
            Assert.Contains("please visit Larchmont Systems on the World Wide Web at http://www.larchmont.example.", said(0))
        Finally
            ' The About box is closed in Finally so it never outlasts a failing assertion.
            OnUi(Sub() about.Close())
        End Try
    End Sub
End Class
