
''' <summary>
''' Drives frmInstaller from a packages.xml written into a fresh current folder. The form builds its
''' title, description, link labels and item panels from that file. A bad file makes it show an
''' error box and close once shown. The description changes as the mouse or focus moves, and
''' clicking a link runs its uri as a program. A timer records and closes message boxes, because the
''' form opens them while the test thread waits.
''' </summary>
Public Class frmInstallerTests

  <Fact>
  Public Sub StartShowsTitleDescriptionLinksAndItems()
    UsePackages(Sample(2, 2))
    Using form As New frmInstaller
      form.Show()
      Assert.Equal("Sample Title", form.Text)
      Assert.Equal("Sample Title", Find(Of Label)(form, "lblTitle").Text)
      Assert.Equal("Default text", Find(Of Label)(form, "lblDescription").Text)
      For i As Integer = 0 To 1
        Assert.True(Find(Of LinkLabel)(form, "lnk" & i).Visible)
        Assert.Equal("Link " & i, Find(Of LinkLabel)(form, "lnk" & i).Text)
        Assert.True(Find(Of Panel)(form, "pnl" & i).Visible)
        Assert.Equal("Item " & i, Find(Of LinkLabel)(form, "lnkItem" & i).Text)
        Assert.Equal(New Size(4, 4), Find(Of PictureBox)(form, "pic" & i).Image.Size)
      Next
      ' Index 2 stays hidden, since the form has more link and panel slots than the two of each
      ' used here.
      Assert.False(Find(Of LinkLabel)(form, "lnk2").Visible)
      Assert.False(Find(Of Panel)(form, "pnl2").Visible)
      ' The logo, the proxy link's icon and the window icon come from frmInstaller.resx.
      Assert.NotNull(Find(Of PictureBox)(form, "PictureBox1").Image)
      Assert.NotNull(Find(Of LinkLabel)(form, "lnkProxySettings").Image)
      Assert.Equal(New Size(16, 16), form.Icon.Size)
    End Using
  End Sub

  Public Shared Iterator Function BrokenPackages() As IEnumerable(Of Object())
    ' No packages.xml at all.
    Yield New Object() {Nothing}
    ' XML that does not parse.
    Yield New Object() {"<packages title=""not closed"">"}
    ' Link and item counts that the theory below expects to fail loading.
    Yield New Object() {Sample(7, 0)}
    Yield New Object() {Sample(0, 5)}
    ' An item whose icon file is absent.
    Yield New Object() {Sample(0, 1, "missing.png")}
  End Function

  <Theory>
  <MemberData(NameOf(BrokenPackages))>
  Public Sub LoadErrorShowsTheMessageAndClosesTheWindow(ByVal packages As Object)
    UsePackages(packages)
    Dim captions As New List(Of String)
    Dim form As frmInstaller
    ' The error box opens inside the constructor, so the watching timer must already be running
    ' before New.
    Using Watch(CloseMessageBoxes(captions))
      form = New frmInstaller
    End Using
    Assert.Equal({"Error reading configuration"}, captions)
    ' Once shown, the form closes itself after the load error, and the test waits until it is
    ' disposed.
    form.Show()
    PumpUntil(Function() form.IsDisposed)
  End Sub

  <Fact>
  Public Sub PointingAtAnItemShowsItsDescriptionAndElsewhereTheDefault()
    UsePackages(Sample(1, 2))
    Using form As New frmInstaller
      form.Show()
      Dim description As Label = Find(Of Label)(form, "lblDescription")
      Raise(Find(Of Panel)(form, "pnl1"), "OnMouseEnter", EventArgs.Empty)
      Assert.Equal("About item 1", description.Text)
      ' Pointing at a link rather than an item restores the packages' description attribute.
      Raise(Find(Of LinkLabel)(form, "lnk0"), "OnMouseEnter", EventArgs.Empty)
      Assert.Equal("Default text", description.Text)
      Raise(Find(Of PictureBox)(form, "pic0"), "OnMouseEnter", EventArgs.Empty)
      Assert.Equal("About item 0", description.Text)
      Raise(Find(Of Panel)(form, "pnlSecondaryBackground"), "OnMouseEnter", EventArgs.Empty)
      Assert.Equal("Default text", description.Text)
      ' Focus, as from the keyboard, changes the description just as the mouse does.
      Raise(Find(Of LinkLabel)(form, "lnkItem1"), "OnGotFocus", EventArgs.Empty)
      Assert.Equal("About item 1", description.Text)
    End Using
  End Sub

  <Fact>
  Public Sub ClickingALinkRunsItsUri()
    Dim folder As String = UsePackages(<packages title="T"><link><title>Run</title><uri>run.sh</uri></link></packages>)
    WriteScript(Path.Combine(folder, "run.sh"), "echo ran > linked.txt")
    Using form As New frmInstaller
      form.Show()
      Click(Find(Of LinkLabel)(form, "lnk0"))
      PumpUntil(Function() File.Exists(Path.Combine(folder, "linked.txt")))
    End Using
  End Sub

  <Fact>
  Public Sub ALinkThatCannotRunShowsTheError()
    ' A uri that names no existing program shows the Error Occurred box.
    UsePackages(<packages title="T"><link><title>Missing</title><uri>missing-program</uri></link></packages>)
    Dim captions As New List(Of String)
    Using form As New frmInstaller
      form.Show()
      Using Watch(CloseMessageBoxes(captions))
        Click(Find(Of LinkLabel)(form, "lnk0"))
      End Using
    End Using
    Assert.Equal({"Error Occurred"}, captions)
  End Sub

End Class
