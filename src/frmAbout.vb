Imports System.Runtime.InteropServices

Public Class frmAbout
    Inherits System.Windows.Forms.Form
    Dim myLicenseDAT As New INIHandler.INI(Application.StartupPath & "\License.dat")

    ''' <summary>
    ''' Me.Text is set first so that any error caught below shows its message box under the "About
    ''' UKFields" caption.
    ''' </summary>
    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Text = "About UKFields"

            Dim myAssemblyInfo As New AssemblyInfo

            lblTitle.Text = myAssemblyInfo.Title
            lblVersion.Text = String.Format("Version {0}", VERSIONNumber)
            lblCopyright.Text = CopyRightString
            lblDescription.Text = myAssemblyInfo.Description

            txtLicensedTo.Text = LICENSEDTO
            txtCompany.Text = COMPANY
            txtProductId.Text = PRODUCTID

            lblWarning.Text = "This computer program is protected by copyright law and " _
& "international treaties. Unauthorised reproduction or distribution of this " _
& "program is strictly prohibited and may result in prosecution to the maximum " _
& "extent of the law."

            lblDisclaimer.Text = "Disclaimer. This computer data was obtained from the " _
& "UK Department for Energy and Climate Change (DECC) freely accessible world-wide " _
& "web data, and this original source data may contain errors."

            ' The machine and user names come from the running session, so they show where the
            ' program is running now.
            txtComputerID.Text = System.Environment.MachineName.ToString()
            txtUserID.Text = System.Environment.UserName.ToString

        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves two link labels and picks the action from each control's Tag: 1 opens the
    ''' web site, 3 starts an e-mail. Any other Tag does nothing.
    ''' </summary>
    Private Sub MixedControls_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkLabel1.Click, LinkLabel3.Click
        Select Case sender.tag
            Case 1
                LinkLabel1.LinkVisited = True
                System.Diagnostics.Process.Start("http://www.softwarevendor.example")
            Case 3
                LinkLabel3.LinkVisited = True
                System.Diagnostics.Process.Start("mailto:info@softwarevendor.example")
        End Select
    End Sub
    ''' <summary>
    ''' Marks the link as visited before handing the address to the shell to open.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        LinkLabel1.LinkVisited = True
        System.Diagnostics.Process.Start("http://www.softwarevendor.example")
    End Sub

    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            ' Starts from the base window parameters so that only the class style changes.
            Dim cp As CreateParams = MyBase.CreateParams
            ' &H20000 is the Win32 CS_DROPSHADOW class style, which gives the About window a drop
            ' shadow.
            cp.ClassStyle = cp.ClassStyle Or &H20000
            Return cp
        End Get
    End Property
    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Dim EULA As New frmEULA
        ' Opened modally with this form as owner, so the About form stays blocked until the EULA
        ' is closed.
        EULA.ShowDialog(Me)
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here.
        EULA.Dispose()
    End Sub
End Class
