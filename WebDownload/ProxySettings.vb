''' <summary>
''' The proxy that downloads go through. With no address the system's default proxy is used.
''' </summary>
Public Class ProxySettings
  Private _address As String = String.Empty
  ''' <summary>
  ''' The port used by the parameterless constructor; ProxyObject reads it only once an address is
  ''' set.
  ''' </summary>
  Private _port As Integer = 8080
  Private _userName As String = String.Empty
  Private _password As String = String.Empty

  Public Sub New()
  End Sub

  Public Sub New( _
      ByVal address As String, _
      ByVal port As Integer, _
      ByVal userName As String, _
      ByVal password As String)
    Me._address = address
    Me._port = port
    Me._userName = userName
    Me._password = password
  End Sub

  Public ReadOnly Property Address() As String
    Get
      Return Me._address
    End Get
  End Property

  Public ReadOnly Property Port() As Integer
    Get
      Return Me._port
    End Get
  End Property

  Public ReadOnly Property UserName() As String
    Get
      Return Me._userName
    End Get
  End Property

  Public ReadOnly Property Password() As String
    Get
      Return Me._password
    End Get
  End Property

  ''' <summary>
  ''' The proxy for a WebClient or WebRequest.
  ''' </summary>
  Public ReadOnly Property ProxyObject() As IWebProxy
    Get
      ' An empty address means the system's default proxy, and the port and credentials are then
      ' ignored.
      If Me._address.Length = 0 Then
        Return WebRequest.DefaultWebProxy
      End If
      Dim proxy As New WebProxy(Me._address, Me._port)
      If Me._userName.Length > 0 Then
        proxy.Credentials = New NetworkCredential(Me._userName, Me._password)
      End If
      Return proxy
    End Get
  End Property
End Class
