<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_create_sfdl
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
        Me.lbl_description = New System.Windows.Forms.Label()
        Me.txt_description = New System.Windows.Forms.TextBox()
        Me.lbl_uploader = New System.Windows.Forms.Label()
        Me.txt_uploader = New System.Windows.Forms.TextBox()
        Me.lbl_max_download_threads = New System.Windows.Forms.Label()
        Me.num_max_download_threads = New System.Windows.Forms.NumericUpDown()
        Me.lbl_password = New System.Windows.Forms.Label()
        Me.txt_password = New System.Windows.Forms.TextBox()
        Me.cmd_save = New System.Windows.Forms.Button()
        Me.cmd_cancel = New System.Windows.Forms.Button()
        Me.sfd_sfdl_file = New System.Windows.Forms.SaveFileDialog()
        CType(Me.num_max_download_threads, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_description
        '
        Me.lbl_description.AutoSize = True
        Me.lbl_description.Location = New System.Drawing.Point(12, 15)
        Me.lbl_description.Name = "lbl_description"
        Me.lbl_description.Size = New System.Drawing.Size(82, 13)
        Me.lbl_description.TabIndex = 0
        Me.lbl_description.Text = "Beschreibung:"
        '
        'txt_description
        '
        Me.txt_description.Location = New System.Drawing.Point(155, 12)
        Me.txt_description.Multiline = True
        Me.txt_description.Name = "txt_description"
        Me.txt_description.Size = New System.Drawing.Size(220, 72)
        Me.txt_description.TabIndex = 1
        '
        'lbl_uploader
        '
        Me.lbl_uploader.AutoSize = True
        Me.lbl_uploader.Location = New System.Drawing.Point(12, 93)
        Me.lbl_uploader.Name = "lbl_uploader"
        Me.lbl_uploader.Size = New System.Drawing.Size(58, 13)
        Me.lbl_uploader.TabIndex = 2
        Me.lbl_uploader.Text = "Uploader:"
        '
        'txt_uploader
        '
        Me.txt_uploader.Location = New System.Drawing.Point(155, 90)
        Me.txt_uploader.Name = "txt_uploader"
        Me.txt_uploader.Size = New System.Drawing.Size(220, 20)
        Me.txt_uploader.TabIndex = 3
        '
        'lbl_max_download_threads
        '
        Me.lbl_max_download_threads.AutoSize = True
        Me.lbl_max_download_threads.Location = New System.Drawing.Point(12, 119)
        Me.lbl_max_download_threads.Name = "lbl_max_download_threads"
        Me.lbl_max_download_threads.Size = New System.Drawing.Size(136, 13)
        Me.lbl_max_download_threads.TabIndex = 4
        Me.lbl_max_download_threads.Text = "Max. Download Threads:"
        '
        'num_max_download_threads
        '
        Me.num_max_download_threads.Location = New System.Drawing.Point(155, 116)
        Me.num_max_download_threads.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.num_max_download_threads.Name = "num_max_download_threads"
        Me.num_max_download_threads.Size = New System.Drawing.Size(220, 20)
        Me.num_max_download_threads.TabIndex = 5
        Me.num_max_download_threads.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lbl_password
        '
        Me.lbl_password.AutoSize = True
        Me.lbl_password.Location = New System.Drawing.Point(12, 145)
        Me.lbl_password.Name = "lbl_password"
        Me.lbl_password.Size = New System.Drawing.Size(124, 13)
        Me.lbl_password.TabIndex = 6
        Me.lbl_password.Text = "Passwort (optional):"
        '
        'txt_password
        '
        Me.txt_password.Location = New System.Drawing.Point(155, 142)
        Me.txt_password.Name = "txt_password"
        Me.txt_password.Size = New System.Drawing.Size(220, 20)
        Me.txt_password.TabIndex = 7
        Me.txt_password.UseSystemPasswordChar = True
        '
        'cmd_save
        '
        Me.cmd_save.Location = New System.Drawing.Point(169, 176)
        Me.cmd_save.Name = "cmd_save"
        Me.cmd_save.Size = New System.Drawing.Size(100, 23)
        Me.cmd_save.TabIndex = 8
        Me.cmd_save.Text = "Speichern"
        Me.cmd_save.UseVisualStyleBackColor = True
        '
        'cmd_cancel
        '
        Me.cmd_cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_cancel.Location = New System.Drawing.Point(275, 176)
        Me.cmd_cancel.Name = "cmd_cancel"
        Me.cmd_cancel.Size = New System.Drawing.Size(100, 23)
        Me.cmd_cancel.TabIndex = 9
        Me.cmd_cancel.Text = "Abbrechen"
        Me.cmd_cancel.UseVisualStyleBackColor = True
        '
        'sfd_sfdl_file
        '
        Me.sfd_sfdl_file.DefaultExt = "sfdl"
        Me.sfd_sfdl_file.Filter = "SFDL Datei (*.sfdl)|*.sfdl"
        '
        'frm_create_sfdl
        '
        Me.AcceptButton = Me.cmd_save
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_cancel
        Me.ClientSize = New System.Drawing.Size(389, 211)
        Me.Controls.Add(Me.cmd_cancel)
        Me.Controls.Add(Me.cmd_save)
        Me.Controls.Add(Me.txt_password)
        Me.Controls.Add(Me.lbl_password)
        Me.Controls.Add(Me.num_max_download_threads)
        Me.Controls.Add(Me.lbl_max_download_threads)
        Me.Controls.Add(Me.txt_uploader)
        Me.Controls.Add(Me.lbl_uploader)
        Me.Controls.Add(Me.txt_description)
        Me.Controls.Add(Me.lbl_description)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_create_sfdl"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "SFDL Datei erstellen"
        CType(Me.num_max_download_threads, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_description As System.Windows.Forms.Label
    Friend WithEvents txt_description As System.Windows.Forms.TextBox
    Friend WithEvents lbl_uploader As System.Windows.Forms.Label
    Friend WithEvents txt_uploader As System.Windows.Forms.TextBox
    Friend WithEvents lbl_max_download_threads As System.Windows.Forms.Label
    Friend WithEvents num_max_download_threads As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl_password As System.Windows.Forms.Label
    Friend WithEvents txt_password As System.Windows.Forms.TextBox
    Friend WithEvents cmd_save As System.Windows.Forms.Button
    Friend WithEvents cmd_cancel As System.Windows.Forms.Button
    Friend WithEvents sfd_sfdl_file As System.Windows.Forms.SaveFileDialog

End Class
