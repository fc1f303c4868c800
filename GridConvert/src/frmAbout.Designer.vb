<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbout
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmAbout))
        Me.lblVersion = New System.Windows.Forms.Label
        Me.lblCopyright = New System.Windows.Forms.Label
        Me.lblWebsite = New System.Windows.Forms.LinkLabel
        Me.btnAboutOK = New System.Windows.Forms.Button
        Me.pnlAbout = New System.Windows.Forms.Panel
        Me.pnlAbout.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblVersion
        '
        Me.lblVersion.Location = New System.Drawing.Point(19, 14)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(131, 16)
        Me.lblVersion.TabIndex = 0
        Me.lblVersion.Text = "Grid Convert Version 1.0"
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCopyright
        '
        Me.lblCopyright.Location = New System.Drawing.Point(14, 43)
        Me.lblCopyright.Name = "lblCopyright"
        Me.lblCopyright.Size = New System.Drawing.Size(147, 16)
        Me.lblCopyright.TabIndex = 1
        Me.lblCopyright.Text = "(c) 2004 Sample Mapworks"
        Me.lblCopyright.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblWebsite
        '
        Me.lblWebsite.Location = New System.Drawing.Point(12, 70)
        Me.lblWebsite.Name = "lblWebsite"
        Me.lblWebsite.Size = New System.Drawing.Size(148, 16)
        Me.lblWebsite.TabIndex = 2
        Me.lblWebsite.TabStop = True
        Me.lblWebsite.Text = "www.samplemapworks.example"
        Me.lblWebsite.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnAboutOK
        '
        Me.btnAboutOK.Location = New System.Drawing.Point(48, 103)
        Me.btnAboutOK.Name = "btnAboutOK"
        Me.btnAboutOK.TabIndex = 3
        Me.btnAboutOK.Text = "Ok"
        '
        'pnlAbout
        '
        Me.pnlAbout.BackColor = System.Drawing.SystemColors.Control
        Me.pnlAbout.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlAbout.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblVersion})
        Me.pnlAbout.Location = New System.Drawing.Point(5, 5)
        Me.pnlAbout.Name = "pnlAbout"
        Me.pnlAbout.Size = New System.Drawing.Size(161, 141)
        Me.pnlAbout.TabIndex = 4
        '
        'frmAbout
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(171, 150)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnAboutOK, Me.lblWebsite, Me.lblCopyright, Me.pnlAbout})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmAbout"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GridTools"
        Me.pnlAbout.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btnAboutOK As System.Windows.Forms.Button
    Friend WithEvents pnlAbout As System.Windows.Forms.Panel
    Friend WithEvents lblWebsite As System.Windows.Forms.LinkLabel
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents lblCopyright As System.Windows.Forms.Label

#End Region

End Class
