''' <summary>
''' Shows the proxy settings it was given. On OK, Settings holds the settings entered.
''' </summary>
Public Class ProxySettingsForm

    Private _settings As ProxySettings

    Public Sub New(ByVal settings As ProxySettings)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        _settings = settings
        txtAddress.Text = settings.Address
        nudPort.Value = settings.Port
        txtUserName.Text = settings.UserName
        txtPassword.Text = settings.Password
    End Sub

    Public ReadOnly Property Settings() As ProxySettings
        Get
            Return _settings
        End Get
    End Property

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        _settings = New ProxySettings(txtAddress.Text.Trim(), Convert.ToInt32(nudPort.Value), txtUserName.Text, txtPassword.Text)
    End Sub

End Class
