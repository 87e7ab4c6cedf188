Public Class frm_add_md5

    Private _item As String

    ''' <summary>
    ''' The text of the container entry that gets the hash.
    ''' </summary>
    Public Property GetSetItem As String
        Get
            Return _item
        End Get
        Set(value As String)
            _item = value
        End Set
    End Property

    Private Sub frm_add_md5_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lbl_item.Text = _item
    End Sub

    ''' <summary>
    ''' Writes the hash into the "MD5 Hash" column of the entry in the main form's container.
    ''' </summary>
    Private Sub cmd_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_ok.Click
        If String.IsNullOrEmpty(txt_md5_hash.Text) Then
            MessageBox.Show("Bitte einen MD5 Hash eingeben!", "MD5 Hash", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        For Each _lvi As ListViewItem In frm_main.lv_sfdl_container.Items
            If _lvi.Text = _item Then
                _lvi.SubItems(2).Text = txt_md5_hash.Text
                Exit For
            End If
        Next
        Me.Close()
    End Sub

End Class
