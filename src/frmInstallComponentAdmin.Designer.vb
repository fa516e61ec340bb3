<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInstallComponentAdmin
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lbDownloadTitle = New System.Windows.Forms.Label()
        Me.lbDownload = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lbDownloadTitle
        '
        Me.lbDownloadTitle.AutoSize = True
        Me.lbDownloadTitle.Location = New System.Drawing.Point(15, 15)
        Me.lbDownloadTitle.Name = "lbDownloadTitle"
        Me.lbDownloadTitle.Size = New System.Drawing.Size(71, 15)
        Me.lbDownloadTitle.TabIndex = 0
        Me.lbDownloadTitle.Text = "Download"
        '
        'lbDownload
        '
        Me.lbDownload.Location = New System.Drawing.Point(15, 40)
        Me.lbDownload.Name = "lbDownload"
        Me.lbDownload.Size = New System.Drawing.Size(470, 40)
        Me.lbDownload.TabIndex = 1
        '
        'frmInstallComponentAdmin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(500, 95)
        Me.Controls.Add(Me.lbDownload)
        Me.Controls.Add(Me.lbDownloadTitle)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmInstallComponentAdmin"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Firebird Administration"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbDownloadTitle As Label
    Friend WithEvents lbDownload As Label
End Class
