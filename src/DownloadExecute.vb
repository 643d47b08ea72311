' Runs one install item from an XML configuration on a thread-pool thread. For each of the item's
' "download" entries whose file (and proof file, if one is given) is missing both at its expanded
' path and under the temp folder, it shows a progress dialog, and it may then run and delete the
' downloaded file. After that it runs the item's "execute" entries. BeginDownloadAndExecuteItem
' queues the work and returns a DownloadExecuteAsyncResult, which the worker signals through
' SetComplete. EndDownloadAndExecuteItem blocks on that signal, closes it and rethrows any error
' the worker captured.
Imports System.Xml
Imports System.IO
Imports System.Threading
Imports DrareTro.WebDownload

Public Class DownloadExecute
  Private Sub New()
  End Sub

#Region " Asynchronous Operation "

#Region " Private Classes "
  ''' <summary>
  ''' Completion token shared by the worker and the caller. A manual-reset event that starts
  ''' unsignaled records completion, and the stored exception carries any failure back to
  ''' EndDownloadAndExecuteItem.
  ''' </summary>
  Private Class DownloadExecuteAsyncResult
    Implements IAsyncResult

    Private _waitHandle As ManualResetEvent
    Private _state As Object
    Private _cb As WaitCallback
    Private _asyncException As Exception

    Friend Sub New(ByVal state As Object, ByVal callback As WaitCallback)
      Me._waitHandle = New ManualResetEvent(False)
      Me._state = state
      Me._cb = callback
    End Sub

    Public ReadOnly Property AsyncWaitHandle() As System.Threading.WaitHandle Implements System.IAsyncResult.AsyncWaitHandle
      Get
        Return Me._waitHandle
      End Get
    End Property

    Public ReadOnly Property IsCompleted() As Boolean Implements System.IAsyncResult.IsCompleted
      Get
        ' A zero timeout reads the event state without blocking.
        Return Me._waitHandle.WaitOne(0, False)
      End Get
    End Property

    Public ReadOnly Property AsyncState() As Object Implements System.IAsyncResult.AsyncState
      Get
        Return Me._state
      End Get
    End Property

    Public ReadOnly Property CompletedSynchronously() As Boolean Implements System.IAsyncResult.CompletedSynchronously
      Get
        ' The work is always queued to the pool, so it never completes on the calling thread.
        Return False
      End Get
    End Property

    Friend ReadOnly Property AsyncException() As Exception
      Get
        Return Me._asyncException
      End Get
    End Property

    Friend ReadOnly Property ExceptionOccurred() As Boolean
      Get
        Return Not (Me._asyncException Is Nothing)
      End Get
    End Property

    ''' <summary>
    ''' Stores the exception before Set, so a waiter released by the event already sees it. The
    ''' callback then runs on the worker thread with this token. Its exceptions are swallowed;
    ''' otherwise they would reach the worker's catch block and cause a second SetComplete.
    ''' </summary>
    Friend Sub SetComplete(ByVal ex As Exception)
      Me._asyncException = ex
      Me._waitHandle.Set()
      If Not (Me._cb Is Nothing) Then
        Try
          Me._cb.Invoke(Me)
        Catch
        End Try
      End If
    End Sub
  End Class
#End Region

  ''' <summary>
  ''' Prefers the file at the expanded path and falls back to the same path under the temp folder;
  ''' if neither exists, the entry is skipped silently. "wait" must parse as a Boolean and
  ''' "windowstyle" as a ProcessWindowStyle name, or Parse throws and the worker reports an install
  ''' error.
  ''' </summary>
  Private Shared Sub ExecuteItem(ByVal installItem As XmlElement)
    Dim executeList As XmlNodeList = installItem.SelectNodes("execute")
    Dim executeItem As XmlElement
    Dim i As Integer
    For i = 0 To executeList.Count - 1
      executeItem = CType(executeList.Item(i), XmlElement)
      Dim params As String = executeItem.GetAttribute("params")
      Dim wait As Boolean = Boolean.Parse(executeItem.GetAttribute("wait"))
      Dim fileInfo As FileInfo
      Dim tmpFileInfo As FileInfo
      GetExecuteFileInfo(executeItem, tmpFileInfo, fileInfo)
      Dim style As ProcessWindowStyle = _
            CType([Enum].Parse(GetType(ProcessWindowStyle), executeItem.GetAttribute("windowstyle")), ProcessWindowStyle)
      If fileInfo.Exists Then
        ' Using disposes only the Process object, not the running program, so without wait the
        ' program keeps running after the loop moves on.
        Using proc As Process = ExecuteURI(fileInfo.FullName, fileInfo.Directory.FullName, params, style)
          If wait Then proc.WaitForExit()
        End Using
      ElseIf tmpFileInfo.Exists Then
        Using proc As Process = ExecuteURI(tmpFileInfo.FullName, tmpFileInfo.Directory.FullName, params, style)
          If wait Then proc.WaitForExit()
        End Using
      End If
    Next
  End Sub

  ''' <summary>
  ''' With a relative path such as "app\setup.exe", the temp file is &lt;temp&gt;\app\setup.exe. If
  ''' expansion yields an absolute path, Path.Combine returns it unchanged, so both FileInfo objects
  ''' point at the same file.
  ''' </summary>
  Private Shared Sub GetExecuteFileInfo( _
      ByVal item As XmlElement, _
      ByRef tmpFileInfo As FileInfo, _
      ByRef localFileInfo As FileInfo)
    Dim localPath As String = Environment.ExpandEnvironmentVariables(item.InnerText)
    Dim tmpPath As String = Path.Combine(Path.GetTempPath(), localPath)
    tmpFileInfo = New FileInfo(tmpPath)
    localFileInfo = New FileInfo(localPath)
  End Sub

  ''' <summary>
  ''' Uses the same path scheme as GetExecuteFileInfo, reading the "localpath" child. The proof
  ''' outputs are assigned only when a "proofpath" child exists; otherwise they keep the caller's
  ''' values.
  ''' </summary>
  Private Shared Sub GetDownloadFileInfo( _
      ByVal item As XmlElement, _
      ByRef tmpFileInfo As FileInfo, _
      ByRef localFileInfo As FileInfo, _
      Optional ByRef proofLocalFileInfo As FileInfo = Nothing, _
      Optional ByRef proofTempFileInfo As FileInfo = Nothing)
    Dim localPath As String = Environment.ExpandEnvironmentVariables(item.Item("localpath").InnerText)
    Dim tmpPath As String = Path.Combine(Path.GetTempPath(), localPath)
    If Not item.Item("proofpath") Is Nothing Then
      Dim proofPath As String = item.Item("proofpath").InnerText
      Dim localProofPath As String = Environment.ExpandEnvironmentVariables(proofPath)
      Dim tempProofPath As String = Path.Combine(Path.GetTempPath(), localProofPath)
      proofLocalFileInfo = New FileInfo(localProofPath)
      proofTempFileInfo = New FileInfo(tempProofPath)
    End If
    tmpFileInfo = New FileInfo(tmpPath)
    localFileInfo = New FileInfo(localPath)
  End Sub

  ''' <summary>
  ''' Queues a download only when its file is missing at both locations. If a proof path is given,
  ''' the proof file must also be missing at both, so an existing proof file suppresses the download
  ''' even when the target is gone.
  ''' </summary>
  Private Shared Function BuildDownloadList(ByVal installItem As XmlElement) As ArrayList
    Dim ret As New ArrayList
    Dim downloadList As XmlNodeList = installItem.SelectNodes("download")
    Dim item As XmlElement
    Dim i As Integer
    For i = 0 To downloadList.Count - 1
      item = CType(downloadList.Item(i), XmlElement)
      Dim fiTmp As FileInfo
      Dim fiLocal As FileInfo
      ' Starts as Nothing so the check below can tell whether the element had a proofpath.
      Dim fiProofLocal As FileInfo = Nothing
      Dim fiProofTmp As FileInfo = Nothing
      GetDownloadFileInfo(item, fiTmp, fiLocal, fiProofLocal, fiProofTmp)
      If Not fiLocal.Exists AndAlso Not fiTmp.Exists Then
        If Not fiProofLocal Is Nothing Then
          If Not fiProofLocal.Exists AndAlso Not fiProofTmp.Exists Then
            ret.Add(item)
          End If
        Else
          ret.Add(item)
        End If
      End If
    Next
    Return ret
  End Function

  ''' <summary>
  ''' Returns False only when the dialog ends with something other than OK; the worker then skips
  ''' the remaining downloads and the execute step. The file always lands at the temp-folder path,
  ''' never at localpath.
  ''' </summary>
  Private Shared Function Download( _
      ByVal downloadItem As XmlElement, _
      ByVal fileIndex As Integer, _
      ByVal fileCount As Integer, _
      ByVal proxySettings As ProxySettings) As Boolean
    Dim title As String = String.Format("Downloading File ({0} of {1})", fileIndex, fileCount)
    Dim fi As FileInfo
    Dim fiTmp As FileInfo
    GetDownloadFileInfo(downloadItem, fiTmp, fi)
    ' Creates the temp subfolder so that MoveTo has a destination directory.
    fiTmp.Directory.Create()
    Dim uri As String = downloadItem.Item("uri").InnerText
    Dim execute As Boolean = Boolean.Parse(downloadItem.GetAttribute("execute"))
    Dim delete As Boolean = Boolean.Parse(downloadItem.GetAttribute("delete"))
    Dim params As String = downloadItem.GetAttribute("params")
    Dim style As ProcessWindowStyle = _
        CType([Enum].Parse(GetType(ProcessWindowStyle), downloadItem.GetAttribute("windowstyle")), ProcessWindowStyle)
    Using dp As New DownloadProgress(title, uri, fiTmp.FullName, proxySettings.ProxyObject)
      If dp.ShowDialog = DialogResult.OK Then
        ' MoveTo fails if a file already sits at the destination. BuildDownloadList queues only
        ' entries whose temp file was absent.
        dp.TempFile.MoveTo(fiTmp.FullName)
        If execute Then
          Using proc As Process = ExecuteURI(fiTmp.FullName, fiTmp.Directory.FullName, params, style)
            proc.WaitForExit()
          End Using
        End If
        ' This runs after the wait above, so an executed file is removed only once its process has
        ' exited.
        If delete AndAlso fiTmp.Exists Then
          fiTmp.Delete()
        End If
        Return True
      Else
        Return False
      End If
    End Using
  End Function

  ''' <summary>
  ''' Unpacks the array in the order BeginDownloadAndExecuteItem built it. Downloads are numbered
  ''' from 1 in the title, so the second of three shows "2 of 3". Cancellation, success and failure
  ''' each end in SetComplete, which releases a waiter in End.
  ''' </summary>
  Private Shared Sub DownloadAndExecuteThread(ByVal state As Object)
    Dim args() As Object = CType(state, Object())
    Dim doc As XmlDocument = CType(args(0), XmlDocument)
    Dim itemIndex As Integer = DirectCast(args(1), Integer)
    Dim proxySettings As ProxySettings = CType(args(2), ProxySettings)
    Dim daar As DownloadExecuteAsyncResult = CType(args(3), DownloadExecuteAsyncResult)

    Try
      Dim nl As XmlNodeList = doc.DocumentElement.SelectNodes("item")
      ' XmlNodeList.Item returns Nothing for an index past the last item, and the exception that
      ' follows is reported as an install error.
      Dim item As XmlElement = CType(nl.Item(itemIndex), XmlElement)
      Dim dl As ArrayList = BuildDownloadList(item)
      Dim downloadIndex As Integer
      For downloadIndex = 0 To dl.Count - 1
        If Not Download(CType(dl.Item(downloadIndex), XmlElement), downloadIndex + 1, dl.Count, proxySettings) Then
          daar.SetComplete(Nothing)
          Return
        End If
      Next
      ExecuteItem(item)
      daar.SetComplete(Nothing)
    Catch ex As Exception
      ' Only the message is passed on; the original exception type and stack trace do not reach
      ' End.
      daar.SetComplete( _
          New ApplicationException( _
            String.Format("The following error occurred during installation.  If the problem persists contact product support:{0}{0}{1}", _
                          Environment.NewLine, _
                          ex.Message)))
    End Try
  End Sub

  ''' <summary>
  ''' Throws at once if the pool refuses the work item. Otherwise the token is returned immediately,
  ''' and the callback, if any, later runs on the pool thread.
  ''' </summary>
  Public Shared Function BeginDownloadAndExecuteItem( _
      ByVal config As XmlDocument, _
      ByVal index As Integer, _
      ByVal proxySettings As ProxySettings, _
      ByVal state As Object, _
      ByVal callback As WaitCallback) As IAsyncResult
    Dim asyncResult As New DownloadExecuteAsyncResult(state, callback)
    If Not ThreadPool.QueueUserWorkItem(AddressOf DownloadAndExecuteThread, New Object() {config, index, proxySettings, asyncResult}) Then
      Throw New ApplicationException("Unable to process request at this time.")
    End If
    Return asyncResult
  End Function

  ''' <summary>
  ''' After this call the token's AsyncWaitHandle and IsCompleted can no longer be used, because the
  ''' event is closed.
  ''' </summary>
  Public Shared Sub EndDownloadAndExecuteItem(ByVal ar As IAsyncResult)
    Dim asyncResult As DownloadExecuteAsyncResult = CType(ar, DownloadExecuteAsyncResult)
    asyncResult.AsyncWaitHandle.WaitOne()
    asyncResult.AsyncWaitHandle.Close()
    If asyncResult.ExceptionOccurred Then
      Throw asyncResult.AsyncException
    End If
  End Sub
#End Region

#Region " ExecuteURI "
  'used to run executable programs
  Public Shared Function ExecuteURI( _
    ByVal uri As String, _
    ByVal workingDir As String, _
    ByVal params As String, _
    ByVal windowStyle As ProcessWindowStyle) As Process
    ' UseShellExecute lets the shell open the given path with its associated program. ErrorDialog
    ' shows the shell's own error dialog if the file cannot be started.
    Dim ret As New Process
    With ret.StartInfo
      .WorkingDirectory = workingDir
      .WindowStyle = windowStyle
      .RedirectStandardOutput = False
      .ErrorDialog = True
      .Arguments = params
      .FileName = uri
      .UseShellExecute = True
    End With
    ret.Start()
    Return ret
  End Function
#End Region
End Class
