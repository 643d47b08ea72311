' Checks the proxy path from end to end. The link opens ProxySettingsForm, and OK stores a new
' ProxySettings in frmInstaller's private field, which the test reads back by reflection. The next
' download goes through those settings, and Cancel keeps them. A TestServer acts as the proxy and
' records each request's whole address. A second test covers ProxyObject on its own.
Imports System.Reflection
Imports DrareTro.WebDownload

Public Class ProxySettingsTests

  ''' <summary>
  ''' Reflection is needed because the field is private, and the field name must match the one in
  ''' frmInstaller.
  ''' </summary>
  Private Shared Function CurrentSettings(ByVal form As frmInstaller) As ProxySettings
    Return CType(GetType(frmInstaller).GetField("_proxySettings", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(form), ProxySettings)
  End Function

  <Fact>
  Public Sub OkReplacesTheSettingsForTheNextDownloadAndCancelKeepsThem()
    Using proxy As New TestServer(New Dictionary(Of String, String) From {{"/setup.txt", "through the proxy"}})
      Dim folder As String = UsePackages(Nothing)
      ' The download's host, example.test, is never resolved. The request can reach the test
      ' server only as a proxy, which answers by the address's path, /setup.txt.
      File.WriteAllText("packages.xml",
        <packages title="T">
          <item><title>Item</title><description>D</description><icon>icon.png</icon>
            <download execute="false" delete="false" params="" windowstyle="Normal">
              <uri>http://example.test/setup.txt</uri><localpath><%= Path.Combine(folder, "setup.txt") %></localpath>
            </download>
          </item>
        </packages>.ToString())
      Using form As New frmInstaller
        form.Show()
        Dim link As LinkLabel = Find(Of LinkLabel)(form, "lnkProxySettings")
        Using Watch(Sub(f As Form)
                      If TypeOf f Is ProxySettingsForm Then
                        Find(Of TextBox)(f, "txtAddress").Text = "127.0.0.1"
                        Find(Of NumericUpDown)(f, "nudPort").Value = proxy.Port
                        Find(Of TextBox)(f, "txtUserName").Text = "user"
                        Find(Of TextBox)(f, "txtPassword").Text = "secret"
                        Find(Of Button)(f, "btnOK").PerformClick()
                      End If
                    End Sub)
          Click(link)
        End Using
        ' This NetworkCredential exists only because a user name was entered, which made
        ' ProxyObject attach credentials.
        Dim credential As NetworkCredential = CurrentSettings(form).ProxyObject.Credentials.GetCredential(New Uri("http://example.test/"), "Basic")
        Assert.Equal("user", credential.UserName)
        Assert.Equal("secret", credential.Password)

        Dim panel As Panel = Find(Of Panel)(form, "pnl0")
        Click(Find(Of LinkLabel)(form, "lnkItem0"))
        PumpUntil(Function() panel.Enabled)
        ' The proxy recorded the whole address rather than just a path, which shows that the
        ' request went through it.
        Assert.Equal({"http://example.test/setup.txt"}, proxy.Requests)
        Assert.Equal("through the proxy", File.ReadAllText(Path.Combine(folder, "setup.txt")))

        Dim shown As String = Nothing
        Using Watch(Sub(f As Form)
                      If TypeOf f Is ProxySettingsForm Then
                        shown = String.Join(" ", Find(Of TextBox)(f, "txtAddress").Text, Find(Of NumericUpDown)(f, "nudPort").Value, _
                                            Find(Of TextBox)(f, "txtUserName").Text, Find(Of TextBox)(f, "txtPassword").Text)
                        Assert.Equal("*"c, Find(Of TextBox)(f, "txtPassword").PasswordChar)
                        Find(Of TextBox)(f, "txtAddress").Text = "changed.test"
                        Find(Of Button)(f, "btnCancel").PerformClick()
                      End If
                    End Sub)
          Click(link)
        End Using
        Assert.Equal(String.Format("127.0.0.1 {0} user secret", proxy.Port), shown)
        ' Cancel keeps the earlier settings, so the address typed just before it is dropped.
        Assert.Equal("127.0.0.1", CurrentSettings(form).Address)
      End Using
    End Using
  End Sub

  <Fact>
  Public Sub WithNoAddressTheSystemProxyIsUsed()
    Assert.Same(WebRequest.DefaultWebProxy, New ProxySettings().ProxyObject)
    Dim proxy As IWebProxy = New ProxySettings("127.0.0.1", 3128, "", "").ProxyObject
    ' The proxy maps any target to its own address and port.
    Assert.Equal(New Uri("http://127.0.0.1:3128/"), proxy.GetProxy(New Uri("http://example.test/")))
    Assert.Null(proxy.Credentials)
  End Sub

End Class
