Partial Public Class logins_temppincode
    Inherits System.Web.UI.Page

    ' Mono's System.Web has no Control.ValidateRequestMode, which the page class sets.
    Public Shadows Property ValidateRequestMode As ValidateRequestMode

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        If Not IsPostBack Then
            DialogTitleLabel.Text = "Temporary PIN Logon"
        End If
    End Sub

    ''' <summary>
    ''' Accepts the PIN only when the box is not empty and equals the TempPinCode setting.
    ''' </summary>
    Protected Sub LogonButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LogonButton.Click
        Dim pin As String = ConfigurationManager.AppSettings("TempPinCode")
        If PinCode.Text <> "" AndAlso PinCode.Text = pin Then
            StatusLabel.Text = "Status: PIN Accepted"
        Else
            StatusLabel.Text = "Status: Invalid PIN"
        End If
    End Sub
End Class
