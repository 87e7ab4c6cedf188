<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_ftp_server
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
        Me.lbl_name = New System.Windows.Forms.Label()
        Me.txt_name = New System.Windows.Forms.TextBox()
        Me.lbl_host = New System.Windows.Forms.Label()
        Me.txt_host = New System.Windows.Forms.TextBox()
        Me.lbl_port = New System.Windows.Forms.Label()
        Me.num_port = New System.Windows.Forms.NumericUpDown()
        Me.lbl_path = New System.Windows.Forms.Label()
        Me.txt_path = New System.Windows.Forms.TextBox()
        Me.chk_auth_required = New System.Windows.Forms.CheckBox()
        Me.lbl_username = New System.Windows.Forms.Label()
        Me.txt_username = New System.Windows.Forms.TextBox()
        Me.lbl_password = New System.Windows.Forms.Label()
        Me.txt_password = New System.Windows.Forms.TextBox()
        Me.lbl_transfer_mode = New System.Windows.Forms.Label()
        Me.cmb_transfer_mode = New System.Windows.Forms.ComboBox()
        Me.lbl_transfer_type = New System.Windows.Forms.Label()
        Me.cmb_transfer_type = New System.Windows.Forms.ComboBox()
        Me.lbl_character_encoding = New System.Windows.Forms.Label()
        Me.cmb_character_encoding = New System.Windows.Forms.ComboBox()
        Me.lbl_security_protocol = New System.Windows.Forms.Label()
        Me.cmb_security_protocol = New System.Windows.Forms.ComboBox()
        Me.chk_special_character_fix = New System.Windows.Forms.CheckBox()
        Me.cmd_save = New System.Windows.Forms.Button()
        Me.cmd_cancel = New System.Windows.Forms.Button()
        CType(Me.num_port, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_name
        '
        Me.lbl_name.AutoSize = True
        Me.lbl_name.Location = New System.Drawing.Point(12, 15)
        Me.lbl_name.Name = "lbl_name"
        Me.lbl_name.Size = New System.Drawing.Size(34, 13)
        Me.lbl_name.TabIndex = 0
        Me.lbl_name.Text = "Name:"
        '
        'txt_name
        '
        Me.txt_name.Location = New System.Drawing.Point(155, 12)
        Me.txt_name.Name = "txt_name"
        Me.txt_name.Size = New System.Drawing.Size(220, 20)
        Me.txt_name.TabIndex = 1
        '
        'lbl_host
        '
        Me.lbl_host.AutoSize = True
        Me.lbl_host.Location = New System.Drawing.Point(12, 41)
        Me.lbl_host.Name = "lbl_host"
        Me.lbl_host.Size = New System.Drawing.Size(34, 13)
        Me.lbl_host.TabIndex = 2
        Me.lbl_host.Text = "Host:"
        '
        'txt_host
        '
        Me.txt_host.Location = New System.Drawing.Point(155, 38)
        Me.txt_host.Name = "txt_host"
        Me.txt_host.Size = New System.Drawing.Size(220, 20)
        Me.txt_host.TabIndex = 3
        '
        'lbl_port
        '
        Me.lbl_port.AutoSize = True
        Me.lbl_port.Location = New System.Drawing.Point(12, 67)
        Me.lbl_port.Name = "lbl_port"
        Me.lbl_port.Size = New System.Drawing.Size(34, 13)
        Me.lbl_port.TabIndex = 4
        Me.lbl_port.Text = "Port:"
        '
        'num_port
        '
        Me.num_port.Location = New System.Drawing.Point(155, 64)
        Me.num_port.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.num_port.Name = "num_port"
        Me.num_port.Size = New System.Drawing.Size(220, 20)
        Me.num_port.TabIndex = 5
        Me.num_port.Value = New Decimal(New Integer() {21, 0, 0, 0})
        '
        'lbl_path
        '
        Me.lbl_path.AutoSize = True
        Me.lbl_path.Location = New System.Drawing.Point(12, 93)
        Me.lbl_path.Name = "lbl_path"
        Me.lbl_path.Size = New System.Drawing.Size(34, 13)
        Me.lbl_path.TabIndex = 6
        Me.lbl_path.Text = "Pfad:"
        '
        'txt_path
        '
        Me.txt_path.Location = New System.Drawing.Point(155, 90)
        Me.txt_path.Name = "txt_path"
        Me.txt_path.Size = New System.Drawing.Size(220, 20)
        Me.txt_path.TabIndex = 7
        '
        'chk_auth_required
        '
        Me.chk_auth_required.AutoSize = True
        Me.chk_auth_required.Location = New System.Drawing.Point(155, 116)
        Me.chk_auth_required.Name = "chk_auth_required"
        Me.chk_auth_required.Size = New System.Drawing.Size(220, 17)
        Me.chk_auth_required.TabIndex = 8
        Me.chk_auth_required.Text = "Login erforderlich"
        Me.chk_auth_required.UseVisualStyleBackColor = True
        '
        'lbl_username
        '
        Me.lbl_username.AutoSize = True
        Me.lbl_username.Location = New System.Drawing.Point(12, 145)
        Me.lbl_username.Name = "lbl_username"
        Me.lbl_username.Size = New System.Drawing.Size(82, 13)
        Me.lbl_username.TabIndex = 9
        Me.lbl_username.Text = "Benutzername:"
        '
        'txt_username
        '
        Me.txt_username.Location = New System.Drawing.Point(155, 142)
        Me.txt_username.Name = "txt_username"
        Me.txt_username.Size = New System.Drawing.Size(220, 20)
        Me.txt_username.TabIndex = 10
        '
        'lbl_password
        '
        Me.lbl_password.AutoSize = True
        Me.lbl_password.Location = New System.Drawing.Point(12, 171)
        Me.lbl_password.Name = "lbl_password"
        Me.lbl_password.Size = New System.Drawing.Size(58, 13)
        Me.lbl_password.TabIndex = 11
        Me.lbl_password.Text = "Passwort:"
        '
        'txt_password
        '
        Me.txt_password.Location = New System.Drawing.Point(155, 168)
        Me.txt_password.Name = "txt_password"
        Me.txt_password.Size = New System.Drawing.Size(220, 20)
        Me.txt_password.TabIndex = 12
        Me.txt_password.UseSystemPasswordChar = True
        '
        'lbl_transfer_mode
        '
        Me.lbl_transfer_mode.AutoSize = True
        Me.lbl_transfer_mode.Location = New System.Drawing.Point(12, 197)
        Me.lbl_transfer_mode.Name = "lbl_transfer_mode"
        Me.lbl_transfer_mode.Size = New System.Drawing.Size(94, 13)
        Me.lbl_transfer_mode.TabIndex = 13
        Me.lbl_transfer_mode.Text = "Transfer Modus:"
        '
        'cmb_transfer_mode
        '
        Me.cmb_transfer_mode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_transfer_mode.FormattingEnabled = True
        Me.cmb_transfer_mode.Location = New System.Drawing.Point(155, 194)
        Me.cmb_transfer_mode.Name = "cmb_transfer_mode"
        Me.cmb_transfer_mode.Size = New System.Drawing.Size(220, 21)
        Me.cmb_transfer_mode.TabIndex = 14
        '
        'lbl_transfer_type
        '
        Me.lbl_transfer_type.AutoSize = True
        Me.lbl_transfer_type.Location = New System.Drawing.Point(12, 223)
        Me.lbl_transfer_type.Name = "lbl_transfer_type"
        Me.lbl_transfer_type.Size = New System.Drawing.Size(82, 13)
        Me.lbl_transfer_type.TabIndex = 15
        Me.lbl_transfer_type.Text = "Transfer Typ:"
        '
        'cmb_transfer_type
        '
        Me.cmb_transfer_type.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_transfer_type.FormattingEnabled = True
        Me.cmb_transfer_type.Location = New System.Drawing.Point(155, 220)
        Me.cmb_transfer_type.Name = "cmb_transfer_type"
        Me.cmb_transfer_type.Size = New System.Drawing.Size(220, 21)
        Me.cmb_transfer_type.TabIndex = 16
        '
        'lbl_character_encoding
        '
        Me.lbl_character_encoding.AutoSize = True
        Me.lbl_character_encoding.Location = New System.Drawing.Point(12, 249)
        Me.lbl_character_encoding.Name = "lbl_character_encoding"
        Me.lbl_character_encoding.Size = New System.Drawing.Size(106, 13)
        Me.lbl_character_encoding.TabIndex = 17
        Me.lbl_character_encoding.Text = "Zeichenkodierung:"
        '
        'cmb_character_encoding
        '
        Me.cmb_character_encoding.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_character_encoding.FormattingEnabled = True
        Me.cmb_character_encoding.Location = New System.Drawing.Point(155, 246)
        Me.cmb_character_encoding.Name = "cmb_character_encoding"
        Me.cmb_character_encoding.Size = New System.Drawing.Size(220, 21)
        Me.cmb_character_encoding.TabIndex = 18
        '
        'lbl_security_protocol
        '
        Me.lbl_security_protocol.AutoSize = True
        Me.lbl_security_protocol.Location = New System.Drawing.Point(12, 275)
        Me.lbl_security_protocol.Name = "lbl_security_protocol"
        Me.lbl_security_protocol.Size = New System.Drawing.Size(100, 13)
        Me.lbl_security_protocol.TabIndex = 19
        Me.lbl_security_protocol.Text = "Verschlüsselung:"
        '
        'cmb_security_protocol
        '
        Me.cmb_security_protocol.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_security_protocol.FormattingEnabled = True
        Me.cmb_security_protocol.Location = New System.Drawing.Point(155, 272)
        Me.cmb_security_protocol.Name = "cmb_security_protocol"
        Me.cmb_security_protocol.Size = New System.Drawing.Size(220, 21)
        Me.cmb_security_protocol.TabIndex = 20
        '
        'chk_special_character_fix
        '
        Me.chk_special_character_fix.AutoSize = True
        Me.chk_special_character_fix.Location = New System.Drawing.Point(155, 298)
        Me.chk_special_character_fix.Name = "chk_special_character_fix"
        Me.chk_special_character_fix.Size = New System.Drawing.Size(220, 17)
        Me.chk_special_character_fix.TabIndex = 21
        Me.chk_special_character_fix.Text = "Sonderzeichen Fix (ÿ)"
        Me.chk_special_character_fix.UseVisualStyleBackColor = True
        '
        'cmd_save
        '
        Me.cmd_save.Location = New System.Drawing.Point(169, 332)
        Me.cmd_save.Name = "cmd_save"
        Me.cmd_save.Size = New System.Drawing.Size(100, 23)
        Me.cmd_save.TabIndex = 22
        Me.cmd_save.Text = "Speichern"
        Me.cmd_save.UseVisualStyleBackColor = True
        '
        'cmd_cancel
        '
        Me.cmd_cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_cancel.Location = New System.Drawing.Point(275, 332)
        Me.cmd_cancel.Name = "cmd_cancel"
        Me.cmd_cancel.Size = New System.Drawing.Size(100, 23)
        Me.cmd_cancel.TabIndex = 23
        Me.cmd_cancel.Text = "Abbrechen"
        Me.cmd_cancel.UseVisualStyleBackColor = True
        '
        'frm_ftp_server
        '
        Me.AcceptButton = Me.cmd_save
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_cancel
        Me.ClientSize = New System.Drawing.Size(389, 367)
        Me.Controls.Add(Me.cmd_cancel)
        Me.Controls.Add(Me.cmd_save)
        Me.Controls.Add(Me.chk_special_character_fix)
        Me.Controls.Add(Me.cmb_security_protocol)
        Me.Controls.Add(Me.lbl_security_protocol)
        Me.Controls.Add(Me.cmb_character_encoding)
        Me.Controls.Add(Me.lbl_character_encoding)
        Me.Controls.Add(Me.cmb_transfer_type)
        Me.Controls.Add(Me.lbl_transfer_type)
        Me.Controls.Add(Me.cmb_transfer_mode)
        Me.Controls.Add(Me.lbl_transfer_mode)
        Me.Controls.Add(Me.txt_password)
        Me.Controls.Add(Me.lbl_password)
        Me.Controls.Add(Me.txt_username)
        Me.Controls.Add(Me.lbl_username)
        Me.Controls.Add(Me.chk_auth_required)
        Me.Controls.Add(Me.txt_path)
        Me.Controls.Add(Me.lbl_path)
        Me.Controls.Add(Me.num_port)
        Me.Controls.Add(Me.lbl_port)
        Me.Controls.Add(Me.txt_host)
        Me.Controls.Add(Me.lbl_host)
        Me.Controls.Add(Me.txt_name)
        Me.Controls.Add(Me.lbl_name)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_ftp_server"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "FTP Server"
        CType(Me.num_port, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_name As System.Windows.Forms.Label
    Friend WithEvents txt_name As System.Windows.Forms.TextBox
    Friend WithEvents lbl_host As System.Windows.Forms.Label
    Friend WithEvents txt_host As System.Windows.Forms.TextBox
    Friend WithEvents lbl_port As System.Windows.Forms.Label
    Friend WithEvents num_port As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl_path As System.Windows.Forms.Label
    Friend WithEvents txt_path As System.Windows.Forms.TextBox
    Friend WithEvents chk_auth_required As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_username As System.Windows.Forms.Label
    Friend WithEvents txt_username As System.Windows.Forms.TextBox
    Friend WithEvents lbl_password As System.Windows.Forms.Label
    Friend WithEvents txt_password As System.Windows.Forms.TextBox
    Friend WithEvents lbl_transfer_mode As System.Windows.Forms.Label
    Friend WithEvents cmb_transfer_mode As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_transfer_type As System.Windows.Forms.Label
    Friend WithEvents cmb_transfer_type As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_character_encoding As System.Windows.Forms.Label
    Friend WithEvents cmb_character_encoding As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_security_protocol As System.Windows.Forms.Label
    Friend WithEvents cmb_security_protocol As System.Windows.Forms.ComboBox
    Friend WithEvents chk_special_character_fix As System.Windows.Forms.CheckBox
    Friend WithEvents cmd_save As System.Windows.Forms.Button
    Friend WithEvents cmd_cancel As System.Windows.Forms.Button

End Class
