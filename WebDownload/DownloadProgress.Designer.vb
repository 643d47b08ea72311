Partial Class DownloadProgress
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents lblUri As System.Windows.Forms.Label
    Friend WithEvents lblFile As System.Windows.Forms.Label
    Friend WithEvents prgDownload As System.Windows.Forms.ProgressBar
    Friend WithEvents lblBytes As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblUri = New System.Windows.Forms.Label
        Me.lblFile = New System.Windows.Forms.Label
        Me.prgDownload = New System.Windows.Forms.ProgressBar
        Me.lblBytes = New System.Windows.Forms.Label
        Me.btnCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblUri
        '
        Me.lblUri.AutoEllipsis = True
        Me.lblUri.Location = New System.Drawing.Point(12, 12)
        Me.lblUri.Name = "lblUri"
        Me.lblUri.Size = New System.Drawing.Size(376, 16)
        Me.lblUri.TabIndex = 0
        '
        'lblFile
        '
        Me.lblFile.AutoEllipsis = True
        Me.lblFile.Location = New System.Drawing.Point(12, 32)
        Me.lblFile.Name = "lblFile"
        Me.lblFile.Size = New System.Drawing.Size(376, 16)
        Me.lblFile.TabIndex = 1
        '
        'prgDownload
        '
        Me.prgDownload.Location = New System.Drawing.Point(12, 56)
        Me.prgDownload.Name = "prgDownload"
        Me.prgDownload.Size = New System.Drawing.Size(376, 20)
        Me.prgDownload.TabIndex = 2
        '
        'lblBytes
        '
        Me.lblBytes.Location = New System.Drawing.Point(12, 84)
        Me.lblBytes.Name = "lblBytes"
        Me.lblBytes.Size = New System.Drawing.Size(290, 16)
        Me.lblBytes.TabIndex = 3
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(313, 96)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "Cancel"
        '
        'DownloadProgress
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(400, 131)
        Me.Controls.Add(Me.lblUri)
        Me.Controls.Add(Me.lblFile)
        Me.Controls.Add(Me.prgDownload)
        Me.Controls.Add(Me.lblBytes)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DownloadProgress"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
