' Builds an installer menu from packages.xml. The constructor loads the file and fills the title,
' the link labels (lnk0 to lnk5) and the item panels (pnl0 to pnl3) from its link and item
' elements. Each control's Tag stores the index of the element it came from, so later handlers can
' query _config again for the same element. Pointing at an item shows that item's description.
' Clicking a link runs its URI, and clicking an item starts an asynchronous download-and-execute
' that uses the proxy settings chosen in the dialog. If loading fails, a flag is set and the Load
' handler closes the form.
Imports System.Xml
Imports DrareTro.WebDownload
Public Class frmInstaller

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        ReadConfiguration()

    End Sub

#Region "Configuration Variables"

    ''' <summary>
    ''' A relative name, so it is looked up from the process's current directory, not from the
    ''' executable's folder.
    ''' </summary>
    Private Const PACKAGE_FILE As String = "packages.xml"
    ''' <summary>
    ''' Set only by the catch in ReadConfiguration; frmInstaller_Load reads it and closes the form
    ''' when it is True.
    ''' </summary>
    Private _errorLoading As Boolean = False
    Private _config As XmlDocument
    ''' <summary>
    ''' Passed to every item download and replaced only when the proxy dialog returns OK.
    ''' </summary>
    Private _proxySettings As New DrareTro.WebDownload.ProxySettings
    ''' <summary>
    ''' Holds the async result of the most recently started item download.
    ''' </summary>
    Private _downloadExecuteAr As IAsyncResult

#End Region

    Private Sub ReadConfiguration()

        Try

            'load the configuration file into the xml document object
            _config = New XmlDocument
            ' With no resolver, the document does not fetch external resources such as DTDs while
            ' loading.
            _config.XmlResolver = Nothing
            _config.Load(PACKAGE_FILE)

            'set the title on the page and the form
            Dim title As String = _config.DocumentElement.GetAttribute("title")
            Text = title
            lblTitle.Text = title

            'set the default description
            SetDefaultDescription()

            'create the links and items
            Dim links As XmlNodeList = _config.DocumentElement.SelectNodes("link")
            Dim i As Integer
            ' Link element i is bound to the control named lnk{i}; if there are more links than
            ' controls, FindControl returns Nothing, the property access throws, and the catch
            ' marks the load as failed.
            For i = 0 To links.Count - 1
                Dim link As XmlElement = links(i)
                Dim lnk As LinkLabel = FindControl(String.Format("lnk{0}", i), Me)
                lnk.Visible = True
                lnk.Text = link("title").InnerText
                lnk.Tag = i
            Next

            'get a reference to the items in the config file
            Dim items As XmlNodeList = _config.DocumentElement.SelectNodes("item")

            'for every item in the config file, update the corresponding panel
            'with the information from the item.
            For i = 0 To (items.Count - 1)

                'get the item info
                Dim item As XmlElement = items(i)
                ' Each item must have title, description and icon children; a missing one yields
                ' Nothing here and sends control to the catch.
                Dim name As String = item("title").InnerText
                Dim description As String = item("description").InnerText
                Dim iconfile As String = item("icon").InnerText

                'find the panel for the item
                Dim panel As Panel = FindControl(String.Format("pnl{0}", i), Me)
                panel.Visible = True
                ' The panel, its link and its picture all get the same index, so select_item
                ' resolves the same item whichever of the three raised the event.
                panel.Tag = i

                'find the link label for the item
                Dim lnk As LinkLabel = FindControl(String.Format("lnkItem{0}", i), panel)
                lnk.Text = name
                lnk.Tag = i

                'find the picture for the item
                Dim pic As PictureBox = FindControl(String.Format("pic{0}", i), panel)
                ' Relative icon paths also resolve against the current directory.
                pic.Image = Image.FromFile(iconfile)
                pic.Tag = i

            Next

        Catch ex As Exception
            MessageBox.Show("There was an error loading the configuration file for the installer.  Please make sure the packages.xml file exists in the same directory as the installer.", _
              "Error reading configuration", _
              MessageBoxButtons.OK, _
              MessageBoxIcon.Error, _
              MessageBoxDefaultButton.Button1 _
              )
            _errorLoading = True
        End Try

    End Sub

    ''' <summary>
    ''' Depth-first search that returns the first control whose Name matches exactly
    ''' (case-sensitive), checking each child before descending into it. For example, "lnkItem1"
    ''' searched from pnl1 looks through pnl1's children and their descendants. Returns Nothing when
    ''' nothing matches.
    ''' </summary>
    Private Function FindControl(ByVal ctrlName As String, ByVal startingControl As Control) As Control
        For Each ctrl As Control In startingControl.Controls
            If ctrl.Name.Equals(ctrlName) Then
                Return ctrl
            Else
                Dim match As Control = FindControl(ctrlName, ctrl)
                If Not match Is Nothing Then
                    Return match
                End If
            End If
        Next

        Return Nothing
    End Function

#Region "Form Event Handlers"

    Private Sub frmInstaller_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form is closed here rather than in ReadConfiguration, because that method runs
        ' inside the constructor.
        If _errorLoading Then
            Close()
            Return
        End If
    End Sub

    Private Sub lnk_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnk4.LinkClicked, lnk5.LinkClicked, lnk0.LinkClicked, lnk2.LinkClicked, lnk3.LinkClicked, lnk1.LinkClicked
        Try
            Dim links As XmlNodeList = _config.DocumentElement.SelectNodes("link")
            ' The Tag holds the index of the link element within the document's link nodes, as set
            ' in ReadConfiguration.
            Dim link As XmlElement = links(Convert.ToInt32(CType(sender, Control).Tag))
            Dim uri As String = link("uri").InnerText
            DownloadExecute.ExecuteURI(uri, Environment.CurrentDirectory, String.Empty, ProcessWindowStyle.Normal)
        Catch ex As Exception
            MessageBox.Show( _
              String.Format( _
                "The following error occurred running the link.  If the problem persists, contact product support:{0}{0}{1}", _
                Environment.NewLine, _
                ex.Message), _
              "Error Occurred", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub select_item(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnl0.MouseEnter, pnl1.MouseEnter, pnl2.MouseEnter, pnl3.MouseEnter, _
        pic0.MouseEnter, pic1.MouseEnter, pic2.MouseEnter, pic3.MouseEnter, _
        lnkItem0.MouseEnter, lnkItem1.MouseEnter, lnkItem2.MouseEnter, lnkItem3.MouseEnter, _
        lnkItem0.GotFocus, lnkItem1.GotFocus, lnkItem2.GotFocus, lnkItem3.GotFocus

        ' For example, hovering pic2 gives Tag 2, so the third item element's description is
        ' shown.
        Dim index As Integer = Convert.ToInt32(CType(sender, Control).Tag)
        SelectItem(index)

    End Sub

    ''' <summary>
    ''' Entering the background, the link area or the top panel resets the description to the root's
    ''' description attribute, undoing any item hover.
    ''' </summary>
    Private Sub select_default(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlSecondaryBackground.MouseEnter, _
        pnlSecondaryBackground.MouseHover, _
        pnlLinks.MouseHover, _
        pnlDescription.MouseHover, _
        lnkProxySettings.MouseEnter, lnkProxySettings.MouseHover, _
        lnk0.GotFocus, lnk1.GotFocus, lnk2.GotFocus, lnk3.GotFocus, lnk4.GotFocus, lnk5.GotFocus, _
        lnk0.MouseEnter, lnk1.MouseEnter, lnk2.MouseEnter, lnk3.MouseEnter, lnk4.MouseEnter, lnk5.MouseEnter, _
        PictureBox1.MouseEnter, pnlTop.MouseEnter, lblDescription.MouseEnter, _
        Me.MouseEnter

        SetDefaultDescription()

    End Sub

    Private Sub lnkItem_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkItem0.LinkClicked, _
        lnkItem1.LinkClicked, lnkItem2.LinkClicked, lnkItem3.LinkClicked

        Try

            Dim index As Integer = Convert.ToInt32(CType(sender, Control).Tag)
            ' The callback is handed the async result for EndDownloadAndExecuteItem, as it may run
            ' before this call returns. The panels stay disabled until then, so a second package
            ' cannot be started while one is running.
            _downloadExecuteAr = DownloadExecute.BeginDownloadAndExecuteItem(_config, index, _proxySettings, Nothing, AddressOf DownloadExecuteCompleteCallback)
            ' An exception from starting the download skips this line, so the panels stay enabled.
            SetEnabledStatus(False)

        Catch ex As Exception

            MessageBox.Show( _
              String.Format( _
                "The following error occurred while processing this request.  If the problem persists please contact product support:{0}{0}{1}", _
                Environment.NewLine, _
                ex.Message), _
              "Error Occurred", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    ''' <summary>
    ''' The object received is cast to IAsyncResult for EndDownloadAndExecuteItem; any exception
    ''' raised there is reported in a message box.
    ''' </summary>
    Private Sub DownloadExecuteCompleteCallback(ByVal state As Object)

        Try
            DownloadExecute.EndDownloadAndExecuteItem(CType(state, IAsyncResult))
        Catch ex As Exception
            MessageBox.Show( _
              String.Format( _
                "The following error occurred while processing this request.  If the problem persists please contact product support:{0}{0}{1}", _
                Environment.NewLine, _
                ex.Message), _
              "Error Occurred", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' This may run off the UI thread, so re-enabling is marshalled with BeginInvoke; the
            ' Finally block ensures the panels come back whether the download succeeded or failed.
            BeginInvoke(New SetEnabledStatusThreadSafe(AddressOf SetEnabledStatus), True)
        End Try

    End Sub

    ''' <summary>
    ''' Matches SetEnabledStatus so that the method can be queued through BeginInvoke.
    ''' </summary>
    Private Delegate Sub SetEnabledStatusThreadSafe(ByVal enabled As Boolean)
    ''' <summary>
    ''' Only the four item panels are toggled, which also disables the controls inside them; the
    ''' links and the proxy link stay usable during a download.
    ''' </summary>
    Private Sub SetEnabledStatus(ByVal enabled As Boolean)
        pnl0.Enabled = enabled
        pnl1.Enabled = enabled
        pnl2.Enabled = enabled
        pnl3.Enabled = enabled
    End Sub

    Private Sub SetDefaultDescription()
        lblDescription.Text = _config.DocumentElement.GetAttribute("description")
    End Sub

    ''' <summary>
    ''' An out-of-range index or a missing description is swallowed, leaving the current text in
    ''' place.
    ''' </summary>
    Private Sub SelectItem(ByVal index As Integer)
        Try
            'get a reference to the items in the config file
            Dim items As XmlNodeList = _config.DocumentElement.SelectNodes("item")

            'get the item info
            Dim item As XmlElement = items(index)
            lblDescription.Text = item("description").InnerText
        Catch ex As Exception

        End Try


    End Sub

    Private Sub lnkProxySettings_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkProxySettings.LinkClicked
        ' The dialog starts from the current settings and is disposed by Using; cancelling keeps
        ' the old settings.
        Using p As New ProxySettingsForm(_proxySettings)
            If p.ShowDialog(Me) = DialogResult.OK Then
                _proxySettings = p.Settings
            End If
        End Using
    End Sub

#End Region

#Region "Paint Handling"

    Private Sub pnlTitle_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub

    Private Sub pnlBorders_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles _
        pnlDescription.Paint, _
        pnlLinks.Paint, _
        pnl0.Paint, _
        pnl1.Paint, _
        pnl2.Paint, _
        pnl3.Paint, _
        lblDocTitle.Paint, _
        lblDescTitle.Paint

        ' Every listed control shares the same call with 1 and Gainsboro, giving them a uniform
        ' border; pnlTop uses DarkGray instead.
        DrawingHelper.DrawBorder(CType(sender, Control), 1, e.Graphics, Color.Gainsboro)

    End Sub

    Private Sub pnlTop_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlTop.Paint
        DrawingHelper.DrawBorder(CType(sender, Control), 1, e.Graphics, Color.DarkGray)
    End Sub

    Private Sub pnlSecondaryBackground_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlSecondaryBackground.Paint

    End Sub

#End Region

End Class
