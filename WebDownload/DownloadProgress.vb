''' <summary>
''' Downloads an address into a new temporary file while showing its progress. The dialog
''' returns OK with TempFile set once the whole file has arrived; Cancel when the user stops it;
''' Abort, after showing the error, when the download fails. The partial file is deleted.
''' </summary>
Public Class DownloadProgress

    Private _uri As String
    Private _proxy As IWebProxy
    Private _tempFile As FileInfo
    Private WithEvents _client As WebClient
    Private _finished As Boolean = False
    Private _shownPercentage As Integer = -1

    Public Sub New(ByVal title As String, ByVal uri As String, ByVal fileName As String, ByVal proxy As IWebProxy)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        Text = title
        lblUri.Text = "From: " & uri
        lblFile.Text = "For: " & fileName
        _uri = uri
        _proxy = proxy
    End Sub

    ''' <summary>
    ''' The downloaded file, once the dialog has returned OK.
    ''' </summary>
    Public ReadOnly Property TempFile() As FileInfo
        Get
            Return _tempFile
        End Get
    End Property

    Private Sub DownloadProgress_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        _tempFile = New FileInfo(Path.GetTempFileName())
        Try
            _client = New WebClient
            _client.Proxy = _proxy
            _client.DownloadFileAsync(New Uri(_uri), _tempFile.FullName)
        Catch ex As Exception
            Finish(ex, False)
        End Try
    End Sub

    ' WebClient may raise its events on another thread than the one that shows this dialog (under
    ' Mono, on the program's first window thread), so both hand on to the dialog's own thread.
    Private Sub _client_DownloadProgressChanged(ByVal sender As Object, ByVal e As DownloadProgressChangedEventArgs) Handles _client.DownloadProgressChanged
        ' Only a new percentage is shown: a flood of repaints while the installer's window is
        ' painted on its own thread crashes Mono's drawing.
        If e.ProgressPercentage = _shownPercentage AndAlso e.TotalBytesToReceive > 0 Then Return
        _shownPercentage = e.ProgressPercentage
        BeginInvoke(New Action(Of DownloadProgressChangedEventArgs)(AddressOf ShowProgress), e)
    End Sub

    Private Sub _client_DownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles _client.DownloadFileCompleted
        BeginInvoke(New Action(Of Exception, Boolean)(AddressOf Finish), e.Error, e.Cancelled)
    End Sub

    Private Sub ShowProgress(ByVal e As DownloadProgressChangedEventArgs)
        If e.TotalBytesToReceive > 0 Then
            prgDownload.Value = e.ProgressPercentage
            lblBytes.Text = String.Format("{0:N0} of {1:N0} bytes", e.BytesReceived, e.TotalBytesToReceive)
        Else
            lblBytes.Text = String.Format("{0:N0} bytes", e.BytesReceived)
        End If
    End Sub

    Private Sub Finish(ByVal downloadError As Exception, ByVal cancelled As Boolean)
        _finished = True
        If cancelled Then
            _tempFile.Delete()
            DialogResult = DialogResult.Cancel
        ElseIf Not downloadError Is Nothing Then
            _tempFile.Delete()
            MessageBox.Show(Me, String.Format("The file could not be downloaded from {0}:{1}{1}{2}", _uri, Environment.NewLine, downloadError.Message), _
              "Download Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
            DialogResult = DialogResult.Abort
        Else
            DialogResult = DialogResult.OK
        End If
    End Sub

    Private Sub DownloadProgress_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Cancel and the close box stop a running download first; the dialog closes once
        ' the download has ended.
        If Not _finished Then
            e.Cancel = True
            _client.CancelAsync()
        End If
    End Sub

End Class
