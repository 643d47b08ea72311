' Checks that Cancel on a running download closes the dialog with Cancel and removes its temporary
' file.
Imports DrareTro.WebDownload

Public Class DownloadProgressTests

  <Fact>
  Public Sub CancelStopsTheDownloadAndDeletesThePartialFile()
    Using server As New TestServer(New Dictionary(Of String, String))
      Using dialog As New DownloadProgress("Downloading File (1 of 1)", server.Url("stall"), "setup.exe", New WebProxy())
        Using Watch(Sub(f As Form)
                      ' The click waits until the byte count shows, so the download has started
                      ' against /stall, which never completes.
                      If f Is dialog AndAlso Find(Of Label)(f, "lblBytes").Text.Length > 0 Then
                        Find(Of Button)(f, "btnCancel").PerformClick()
                      End If
                    End Sub)
          Assert.Equal(DialogResult.Cancel, dialog.ShowDialog())
        End Using
        Assert.False(File.Exists(dialog.TempFile.FullName))
      End Using
    End Using
  End Sub

End Class
