Imports System.Net.Sockets
Imports System.Reflection

' The tests share the current folder and the one display, so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the installer's forms the way a user would: packages.xml in a new current folder,
''' the controls' own events, and the dialogs that open meanwhile.
''' </summary>
Friend Module TestSupport

  ''' <summary>
  ''' Makes a new folder current and writes packages.xml (unless it is Nothing) and icon.png into it.
  ''' </summary>
  Function UsePackages(ByVal packages As Object) As String
    Dim folder As String = Path.Combine(Path.GetTempPath(), "DrareTroTests", Guid.NewGuid().ToString("N"))
    Directory.CreateDirectory(folder)
    Environment.CurrentDirectory = folder
    Using icon As New Bitmap(4, 4)
      icon.Save(Path.Combine(folder, "icon.png"), Imaging.ImageFormat.Png)
    End Using
    If Not packages Is Nothing Then File.WriteAllText(Path.Combine(folder, "packages.xml"), packages.ToString())
    Return folder
  End Function

  ''' <summary>
  ''' A packages.xml with links "Link 0"... and items "Item 0"... described "About item 0"...
  ''' </summary>
  Function Sample(ByVal links As Integer, ByVal items As Integer, Optional ByVal icon As String = "icon.png") As XElement
    Dim ret As XElement = <packages title="Sample Title" description="Default text"/>
    For i As Integer = 0 To links - 1
      ret.Add(<link><title>Link <%= i %></title><uri>link<%= i %></uri></link>)
    Next
    For i As Integer = 0 To items - 1
      ret.Add(<item><title>Item <%= i %></title><description>About item <%= i %></description><icon><%= icon %></icon></item>)
    Next
    Return ret
  End Function

  ''' <summary>
  ''' Writes a shell script with its run bit set.
  ''' </summary>
  Sub WriteScript(ByVal fileName As String, ByVal body As String)
    File.WriteAllText(fileName, "#!/bin/sh" & vbLf & body & vbLf)
    Process.Start("chmod", "+x """ & fileName & """").WaitForExit()
  End Sub

  Function Find(Of T As Control)(ByVal form As Form, ByVal name As String) As T
    Return CType(form.Controls.Find(name, True)(0), T)
  End Function

  ''' <summary>
  ''' Raises a control's event through its protected On... method, as a user's action does.
  ''' </summary>
  Sub Raise(ByVal ctrl As Control, ByVal onMethod As String, ByVal args As EventArgs)
    ctrl.GetType().GetMethod(onMethod, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(ctrl, New Object() {args})
  End Sub

  Sub Click(ByVal lnk As LinkLabel)
    Raise(lnk, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(lnk.Links(0)))
  End Sub

  Function OpenForms() As List(Of Form)
    Dim ret As New List(Of Form)
    For Each f As Form In Application.OpenForms
      ret.Add(f)
    Next
    Return ret
  End Function

  ''' <summary>
  ''' Hands each open form to onForm while this thread waits in a modal dialog. Dispose stops it.
  ''' </summary>
  Function Watch(ByVal onForm As Action(Of Form)) As System.Windows.Forms.Timer
    Dim t As New System.Windows.Forms.Timer With {.Interval = 50}
    AddHandler t.Tick, Sub() OpenForms().ForEach(onForm)
    t.Start()
    Return t
  End Function

  ''' <summary>
  ''' Pumps this thread's messages until done holds, handing each open form to onForm meanwhile.
  ''' </summary>
  Sub PumpUntil(ByVal done As Func(Of Boolean), Optional ByVal onForm As Action(Of Form) = Nothing)
    Dim deadline As DateTime = DateTime.Now.AddSeconds(30)
    While Not done()
      Assert.True(DateTime.Now < deadline, "timed out")
      If Not onForm Is Nothing Then OpenForms().ForEach(onForm)
      Application.DoEvents()
      Thread.Sleep(10)
    End While
  End Sub

  ''' <summary>
  ''' Closes a message box, on whichever thread shows it, and records its caption.
  ''' </summary>
  Function CloseMessageBoxes(ByVal captions As List(Of String)) As Action(Of Form)
    Return Sub(f As Form)
             If f.GetType().Name = "MessageBoxForm" AndAlso Not captions.Contains(f.Text) Then
               captions.Add(f.Text)
               f.BeginInvoke(New MethodInvoker(AddressOf f.Close))
             End If
           End Sub
  End Function

End Module

''' <summary>
''' A small HTTP server on 127.0.0.1, a proxy too: it records each request's target (a path, or a
''' whole address when asked as a proxy), waits a little so that the download dialog can be seen,
''' and answers with the file of that path (Latin-1 text, so any bytes), or 404. The path /stall
''' sends a part and then waits.
''' </summary>
Friend Class TestServer
  Implements IDisposable

  Private _listener As New TcpListener(IPAddress.Loopback, 0)
  Public ReadOnly Files As Dictionary(Of String, String)
  Public ReadOnly Requests As New List(Of String)

  Public Sub New(ByVal files As Dictionary(Of String, String))
    Me.Files = files
    _listener.Start()
    Dim t As New Thread(AddressOf Serve)
    t.IsBackground = True
    t.Start()
  End Sub

  Public ReadOnly Property Port() As Integer
    Get
      Return CType(_listener.LocalEndpoint, IPEndPoint).Port
    End Get
  End Property

  Public ReadOnly Property Url(ByVal path As String) As String
    Get
      Return String.Format("http://127.0.0.1:{0}/{1}", Port, path)
    End Get
  End Property

  Private Sub Serve()
    Try
      While True
        Using client As TcpClient = _listener.AcceptTcpClient(), stream As NetworkStream = client.GetStream()
          Dim reader As New StreamReader(stream)
          Dim target As String = reader.ReadLine().Split(" "c)(1)
          While reader.ReadLine().Length > 0
          End While
          SyncLock Requests
            Requests.Add(target)
          End SyncLock
          Thread.Sleep(300)
          Dim body As String = Nothing
          Dim path As String = New Uri(New Uri("http://host/"), target).AbsolutePath
          Dim head As String
          If path = "/stall" Then
            head = "HTTP/1.0 200 OK" & vbCrLf & "Content-Length: 1000000" & vbCrLf & vbCrLf & "partial"
          ElseIf Files.TryGetValue(path, body) Then
            head = String.Format("HTTP/1.0 200 OK{0}Content-Length: {1}{0}{0}{2}", vbCrLf, body.Length, body)
          Else
            head = "HTTP/1.0 404 Not Found" & vbCrLf & "Content-Length: 0" & vbCrLf & vbCrLf
          End If
          Dim bytes() As Byte = Text.Encoding.GetEncoding(28591).GetBytes(head)
          stream.Write(bytes, 0, bytes.Length)
          If path = "/stall" Then reader.ReadLine()
        End Using
      End While
    Catch
      ' The listener was stopped.
    End Try
  End Sub

  Public Sub Dispose() Implements IDisposable.Dispose
    _listener.Stop()
  End Sub

End Class
