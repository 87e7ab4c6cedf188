<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_settings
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

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lbl_uploader = New System.Windows.Forms.Label()
        Me.txt_uploader = New System.Windows.Forms.TextBox()
        Me.lbl_max_download_threads = New System.Windows.Forms.Label()
        Me.num_max_download_threads = New System.Windows.Forms.NumericUpDown()
        Me.cmd_save = New System.Windows.Forms.Button()
        Me.cmd_cancel = New System.Windows.Forms.Button()
        CType(Me.num_max_download_threads, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_uploader
        '
        Me.lbl_uploader.AutoSize = True
        Me.lbl_uploader.Location = New System.Drawing.Point(12, 15)
        Me.lbl_uploader.Name = "lbl_uploader"
        Me.lbl_uploader.Size = New System.Drawing.Size(58, 13)
        Me.lbl_uploader.TabIndex = 0
        Me.lbl_uploader.Text = "Uploader:"
        '
        'txt_uploader
        '
        Me.txt_uploader.Location = New System.Drawing.Point(155, 12)
        Me.txt_uploader.Name = "txt_uploader"
        Me.txt_uploader.Size = New System.Drawing.Size(220, 20)
        Me.txt_uploader.TabIndex = 1
        '
        'lbl_max_download_threads
        '
        Me.lbl_max_download_threads.AutoSize = True
        Me.lbl_max_download_threads.Location = New System.Drawing.Point(12, 41)
        Me.lbl_max_download_threads.Name = "lbl_max_download_threads"
        Me.lbl_max_download_threads.Size = New System.Drawing.Size(136, 13)
        Me.lbl_max_download_threads.TabIndex = 2
        Me.lbl_max_download_threads.Text = "Max. Download Threads:"
        '
        'num_max_download_threads
        '
        Me.num_max_download_threads.Location = New System.Drawing.Point(155, 38)
        Me.num_max_download_threads.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.num_max_download_threads.Name = "num_max_download_threads"
        Me.num_max_download_threads.Size = New System.Drawing.Size(220, 20)
        Me.num_max_download_threads.TabIndex = 3
        Me.num_max_download_threads.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'cmd_save
        '
        Me.cmd_save.Location = New System.Drawing.Point(169, 72)
        Me.cmd_save.Name = "cmd_save"
        Me.cmd_save.Size = New System.Drawing.Size(100, 23)
        Me.cmd_save.TabIndex = 4
        Me.cmd_save.Text = "OK"
        Me.cmd_save.UseVisualStyleBackColor = True
        '
        'cmd_cancel
        '
        Me.cmd_cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_cancel.Location = New System.Drawing.Point(275, 72)
        Me.cmd_cancel.Name = "cmd_cancel"
        Me.cmd_cancel.Size = New System.Drawing.Size(100, 23)
        Me.cmd_cancel.TabIndex = 5
        Me.cmd_cancel.Text = "Abbrechen"
        Me.cmd_cancel.UseVisualStyleBackColor = True
        '
        'frm_settings
        '
        Me.AcceptButton = Me.cmd_save
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_cancel
        Me.ClientSize = New System.Drawing.Size(389, 107)
        Me.Controls.Add(Me.cmd_cancel)
        Me.Controls.Add(Me.cmd_save)
        Me.Controls.Add(Me.num_max_download_threads)
        Me.Controls.Add(Me.lbl_max_download_threads)
        Me.Controls.Add(Me.txt_uploader)
        Me.Controls.Add(Me.lbl_uploader)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_settings"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Einstellungen"
        CType(Me.num_max_download_threads, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_uploader As System.Windows.Forms.Label
    Friend WithEvents txt_uploader As System.Windows.Forms.TextBox
    Friend WithEvents lbl_max_download_threads As System.Windows.Forms.Label
    Friend WithEvents num_max_download_threads As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmd_save As System.Windows.Forms.Button
    Friend WithEvents cmd_cancel As System.Windows.Forms.Button

End Class
