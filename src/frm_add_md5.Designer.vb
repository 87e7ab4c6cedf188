<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_add_md5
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
        Me.lbl_file = New System.Windows.Forms.Label()
        Me.lbl_item = New System.Windows.Forms.Label()
        Me.lbl_md5_hash = New System.Windows.Forms.Label()
        Me.txt_md5_hash = New System.Windows.Forms.TextBox()
        Me.cmd_ok = New System.Windows.Forms.Button()
        Me.cmd_cancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbl_file
        '
        Me.lbl_file.AutoSize = True
        Me.lbl_file.Location = New System.Drawing.Point(12, 15)
        Me.lbl_file.Name = "lbl_file"
        Me.lbl_file.Size = New System.Drawing.Size(40, 13)
        Me.lbl_file.TabIndex = 0
        Me.lbl_file.Text = "Datei:"
        '
        'lbl_item
        '
        Me.lbl_item.AutoSize = True
        Me.lbl_item.Location = New System.Drawing.Point(155, 15)
        Me.lbl_item.Name = "lbl_item"
        Me.lbl_item.Size = New System.Drawing.Size(0, 13)
        Me.lbl_item.TabIndex = 1
        '
        'lbl_md5_hash
        '
        Me.lbl_md5_hash.AutoSize = True
        Me.lbl_md5_hash.Location = New System.Drawing.Point(12, 41)
        Me.lbl_md5_hash.Name = "lbl_md5_hash"
        Me.lbl_md5_hash.Size = New System.Drawing.Size(58, 13)
        Me.lbl_md5_hash.TabIndex = 2
        Me.lbl_md5_hash.Text = "MD5 Hash:"
        '
        'txt_md5_hash
        '
        Me.txt_md5_hash.Location = New System.Drawing.Point(155, 38)
        Me.txt_md5_hash.Name = "txt_md5_hash"
        Me.txt_md5_hash.Size = New System.Drawing.Size(330, 20)
        Me.txt_md5_hash.TabIndex = 3
        '
        'cmd_ok
        '
        Me.cmd_ok.Location = New System.Drawing.Point(279, 72)
        Me.cmd_ok.Name = "cmd_ok"
        Me.cmd_ok.Size = New System.Drawing.Size(100, 23)
        Me.cmd_ok.TabIndex = 4
        Me.cmd_ok.Text = "OK"
        Me.cmd_ok.UseVisualStyleBackColor = True
        '
        'cmd_cancel
        '
        Me.cmd_cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_cancel.Location = New System.Drawing.Point(385, 72)
        Me.cmd_cancel.Name = "cmd_cancel"
        Me.cmd_cancel.Size = New System.Drawing.Size(100, 23)
        Me.cmd_cancel.TabIndex = 5
        Me.cmd_cancel.Text = "Abbrechen"
        Me.cmd_cancel.UseVisualStyleBackColor = True
        '
        'frm_add_md5
        '
        Me.AcceptButton = Me.cmd_ok
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_cancel
        Me.ClientSize = New System.Drawing.Size(499, 107)
        Me.Controls.Add(Me.cmd_cancel)
        Me.Controls.Add(Me.cmd_ok)
        Me.Controls.Add(Me.txt_md5_hash)
        Me.Controls.Add(Me.lbl_md5_hash)
        Me.Controls.Add(Me.lbl_item)
        Me.Controls.Add(Me.lbl_file)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_add_md5"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "MD5 Hash hinzufügen"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_file As System.Windows.Forms.Label
    Friend WithEvents lbl_item As System.Windows.Forms.Label
    Friend WithEvents lbl_md5_hash As System.Windows.Forms.Label
    Friend WithEvents txt_md5_hash As System.Windows.Forms.TextBox
    Friend WithEvents cmd_ok As System.Windows.Forms.Button
    Friend WithEvents cmd_cancel As System.Windows.Forms.Button

End Class
