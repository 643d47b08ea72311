Imports DrareTro.WebDownload

Public Class DownloadExecuteTests
  Implements IDisposable

  Private _server As New TestServer(New Dictionary(Of String, String) From {{"/a.txt", "first"}})
  Private _folder As String = UsePackages(Nothing)

  Public Sub Dispose() Implements IDisposable.Dispose
    _server.Dispose()
  End Sub

  ''' <summary>
  ''' An item that downloads the given addresses into the test folder, then runs setup.sh with
  ''' the parameters "one two"; setup.sh records them in ran.txt.
  ''' </summary>
  Private Function InstallItem(ByVal ParamArray files() As String) As XElement
    Dim item As XElement = <item><title>Item</title><description>D</description><icon>icon.png</icon></item>
    For Each name As String In files
      item.Add(<download execute="false" delete="false" params="" windowstyle="Normal">
                 <uri><%= _server.Url(name) %></uri>
                 <localpath><%= Path.Combine(_folder, "dl", name) %></localpath>
                 <proofpath>proof.txt</proofpath>
               </download>)
    Next
    item.Add(<execute wait="true" params="one two" windowstyle="Normal">setup.sh</execute>)
    Return <packages title="T"><%= item %></packages>
  End Function

  ''' <summary>
  ''' Clicks the item's title and waits until its panel is enabled again. Returns the captions
  ''' of the download dialogs and message boxes seen meanwhile; the message boxes are closed.
  ''' </summary>
  Private Function Install(ByVal packages As XElement, Optional ByVal beforeClick As Action = Nothing) As List(Of String)
    File.WriteAllText("packages.xml", packages.ToString())
    WriteScript(Path.Combine(_folder, "setup.sh"), "echo ""$@"" > ran.txt")
    If Not beforeClick Is Nothing Then beforeClick()
    Dim seen As New List(Of String)
    Using form As New frmInstaller
      form.Show()
      Dim panel As Panel = Find(Of Panel)(form, "pnl0")
      Click(Find(Of LinkLabel)(form, "lnkItem0"))
      Assert.False(panel.Enabled)
      Dim closeMessageBox As Action(Of Form) = CloseMessageBoxes(seen)
      PumpUntil(Function() panel.Enabled, _
        Sub(f As Form)
          If TypeOf f Is DownloadProgress AndAlso Not seen.Contains(f.Text) Then seen.Add(f.Text)
          closeMessageBox(f)
        End Sub)
    End Using
    Return seen
  End Function

  Private ReadOnly Property Ran() As String
    Get
      Dim fileName As String = Path.Combine(_folder, "ran.txt")
      If File.Exists(fileName) Then Return File.ReadAllText(fileName).Trim()
      Return Nothing
    End Get
  End Property

  <Fact>
  Public Sub ClickOnAnItemDownloadsItsFilesThenRunsItsExecuteStep()
    ' The second download is Mono's strong name tool, run with its parameters (it writes a key
    ' file beside itself, in the download's folder) and deleted afterwards.
    _server.Files("/sn.exe") = File.ReadAllText(Path.Combine(Runtime.InteropServices.RuntimeEnvironment.GetRuntimeDirectory(), "sn.exe"), Text.Encoding.GetEncoding(28591))
    Dim packages As XElement = InstallItem("a.txt", "sn.exe")
    Dim run As XElement = packages.<item>.<download>(1)
    run.@execute = "true"
    run.@delete = "true"
    run.@params = "-k ran.snk"
    Dim seen As List(Of String) = Install(packages)
    Assert.Equal({"Downloading File (1 of 2)", "Downloading File (2 of 2)"}, seen)
    Assert.Equal("first", File.ReadAllText(Path.Combine(_folder, "dl", "a.txt")))
    Assert.True(File.Exists(Path.Combine(_folder, "dl", "ran.snk")))
    Assert.False(File.Exists(Path.Combine(_folder, "dl", "sn.exe")))
    Assert.Equal("one two", Ran)
  End Sub

  <Theory>
  <InlineData("dl/a.txt")>
  <InlineData("proof.txt")>
  Public Sub APresentFileOrProofSkipsTheDownload(ByVal present As String)
    Dim seen As List(Of String) = Install(InstallItem("a.txt"), _
      Sub()
        Directory.CreateDirectory(Path.Combine(_folder, "dl"))
        File.WriteAllText(Path.Combine(_folder, present), "here")
      End Sub)
    Assert.Empty(seen)
    Assert.Empty(_server.Requests)
    Assert.Equal("one two", Ran)
  End Sub

  <Fact>
  Public Sub AFailedDownloadStopsTheItem()
    Dim seen As List(Of String) = Install(InstallItem("missing.txt"))
    Assert.Equal({"Downloading File (1 of 1)", "Download Failed"}, seen)
    Assert.Null(Ran)
  End Sub

  <Fact>
  Public Sub AnErrorDuringTheInstallationIsShown()
    Dim packages As XElement = InstallItem()
    packages.<item>.<execute>.@windowstyle = "NoSuchStyle"
    Assert.Equal({"Error Occurred"}, Install(packages))
  End Sub

  <Fact>
  Public Sub TheCallbackIsHandedTheOperationToEnd()
    ' The operation may end before Begin returns its result, so the callback gets it as well.
    Dim packages As XElement = InstallItem()
    packages.<item>.<execute>.@windowstyle = "NoSuchStyle"
    Dim config As New Xml.XmlDocument
    config.LoadXml(packages.ToString())
    Dim ended As Exception = Nothing
    Dim done As New ManualResetEvent(False)
    DownloadExecute.BeginDownloadAndExecuteItem(config, 0, New ProxySettings, Nothing, _
      Sub(state As Object)
        Try
          DownloadExecute.EndDownloadAndExecuteItem(CType(state, IAsyncResult))
        Catch ex As Exception
          ended = ex
        End Try
        done.Set()
      End Sub)
    Assert.True(done.WaitOne(30000))
    Assert.IsType(Of ApplicationException)(ended)
  End Sub

End Class
