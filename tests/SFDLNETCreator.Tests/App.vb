Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
<Assembly: TestCollectionOrderer("SFDLNETCreator.Tests.ExitLast", "SFDLNETCreator.Tests")>

''' <summary>
''' Runs ExitTests last: under Mono the program can't be started a second time in one process, as
''' its BackgroundWorkers post to the first UI thread.
''' </summary>
Public Class ExitLast
    Implements ITestCollectionOrderer

    Public Function OrderTestCollections(ByVal _collections As IEnumerable(Of Abstractions.ITestCollection)) As IEnumerable(Of Abstractions.ITestCollection) Implements ITestCollectionOrderer.OrderTestCollections
        Return _collections.OrderBy(Function(c) c.DisplayName.EndsWith(".ExitTests"))
    End Function
End Class

''' <summary>
''' The program, started through its own entry point (My.MyApplication) on an STA thread as the
''' README's start command does, and the means to use it as a user does: menu clicks and answers to
''' its dialogs.
''' </summary>
Public Module App

    Public ReadOnly ProfileDir As String = Path.Combine(Application.StartupPath, "FTPServer")
    Private _main As frm_main
    Private _thread As Thread

    ''' <summary>
    ''' The main window; the first call starts the program with no FTPServer folder.
    ''' </summary>
    Public Function Main() As frm_main
        If _main Is Nothing Then
            If Directory.Exists(ProfileDir) Then Directory.Delete(ProfileDir, True)
            _thread = New Thread(Sub() GetType(frm_main).Assembly.EntryPoint.Invoke(Nothing, New Object() {New String() {}}))
            _thread.SetApartmentState(ApartmentState.STA)
            _thread.IsBackground = True
            _thread.Start()
            _main = WaitFor(Function() Application.OpenForms.OfType(Of frm_main)().ToArray().FirstOrDefault(Function(f) f.Visible AndAlso f.IsHandleCreated))
            ' As a user, the tests begin once the new window has settled.
            Thread.Sleep(1000)
            _main.Invoke(New Action(Sub() Application.DoEvents()))
        End If
        Return _main
    End Function

    Public ReadOnly Property Running As Boolean
        Get
            Return _thread IsNot Nothing AndAlso _thread.IsAlive
        End Get
    End Property

    Public Function OnUI(Of T)(ByVal _function As Func(Of T)) As T
        Return CType(Main().Invoke(_function), T)
    End Function

    Public Sub OnUI(ByVal _action As Action)
        Main().Invoke(_action)
    End Sub

    ''' <summary>
    ''' Presses a menu item or button; returns at once, as it may open a dialog.
    ''' </summary>
    Public Sub Click(ByVal _item As Object)
        Main().BeginInvoke(New Action(Sub() CallByName(_item, "PerformClick", CallType.Method)))
    End Sub

    ''' <summary>
    ''' Presses a button of a dialog that closes it, and waits until its modal loop has ended.
    ''' </summary>
    Public Sub Press(ByVal _button As Button)
        Dim _dialog = _button.FindForm()
        Click(_button)
        WaitClosed(_dialog)
    End Sub

    ''' <summary>
    ''' Waits until the answered dialog's modal loop has ended, so that the next answer can't find it.
    ''' </summary>
    Private Sub WaitClosed(ByVal _dialog As Form)
        WaitFor(Function() Not OnUI(Function() _dialog.Visible))
        OnUI(Sub() Application.DoEvents())
    End Sub

    ''' <summary>
    ''' Double-clicks a control, as the tree and the list react to DoubleClick.
    ''' </summary>
    Public Sub DoubleClick(ByVal _control As Control)
        Main().BeginInvoke(New Action(Sub() GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(_control, New Object() {EventArgs.Empty})))
    End Sub

    Public Function WaitFor(Of T)(ByVal _condition As Func(Of T), Optional ByVal _seconds As Integer = 20) As T
        Dim _until = DateTime.Now.AddSeconds(_seconds)
        Do
            Try
                Dim _result As T = _condition()
                If _result IsNot Nothing AndAlso Not _result.Equals(False) Then Return _result
            Catch ex As Exception
            End Try
            If DateTime.Now > _until Then Throw New TimeoutException("Gewartet auf: " & _condition.Method.Name)
            Thread.Sleep(50)
        Loop
    End Function

    ''' <summary>
    ''' The open dialog of the given type, once it is shown.
    ''' </summary>
    Public Function Dialog(Of T As Form)() As T
        Return WaitFor(Function() OnUI(Function() Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible AndAlso f.Modal)))
    End Function

    ''' <summary>
    ''' Answers the message box that the program shows with the button of that text, and returns its
    ''' message.
    ''' </summary>
    Public Function AnswerMessage(Optional ByVal _button As String = "OK") As String
        Dim _box = WaitFor(Function() OnUI(Function() Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType().Name = "MessageBoxForm" AndAlso f.Visible)))
        Dim _text = OnUI(Function()
                             _box.Controls.OfType(Of Button)().First(Function(b) b.Text = _button).PerformClick()
                             Return CStr(_box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(_box))
                         End Function)
        WaitClosed(_box)
        Return _text
    End Function

    ''' <summary>
    ''' Types the text into the InputBox that the program shows and presses OK.
    ''' </summary>
    Public Sub AnswerInput(ByVal _text As String)
        Dim _box = WaitFor(Function() OnUI(Function() Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType() Is GetType(Form) AndAlso f.Visible)))
        OnUI(Sub()
                 _box.Controls.OfType(Of TextBox)().First().Text = _text
                 _box.AcceptButton.PerformClick()
             End Sub)
        WaitClosed(_box)
    End Sub

    ''' <summary>
    ''' Types the full path into the save dialog that the program shows and presses Save.
    ''' </summary>
    Public Sub AnswerSave(ByVal _file As String)
        Dim _box = WaitFor(Function() OnUI(Function() Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType().Name = "DialogForm" AndAlso f.Visible)))
        OnUI(Sub()
                 _box.Controls.OfType(Of ComboBox)().Last(Function(c) c.GetType() Is GetType(ComboBox)).Text = _file
                 _box.Controls.OfType(Of Button)().First(Function(b) b.Text = "Save").PerformClick()
             End Sub)
        WaitClosed(_box)
    End Sub

    Public Function WriteProfile(ByVal _name As String, ByVal _port As Integer, Optional ByVal _path As String = "/pub") As String
        Dim _file = Path.Combine(ProfileDir, _name.ToLower & ".xml")
        Dim _profile As New ConnectionInfo With {.GetSetName = _name, .GetSetHost = "127.0.0.1", .GetSetPort = _port, .GetSetPath = _path,
            .GetSetAuthRequired = True, .GetSetUsername = FtpServer.User, .GetSetPassword = FtpServer.Password, .GetSetTransferMode = SFDL.FTP.FTP.TransferMode.Passive}
        Main()
        Call New Tools().XMLSerialize(_profile, _file)
        Return _file
    End Function

    ''' <summary>
    ''' Refreshes the tree from the profile files and selects the node of that name.
    ''' </summary>
    Public Sub SelectProfile(ByVal _name As String)
        OnUI(Sub()
                 Main().UpdateFTPServers()
                 Main().tree_ftp_server.SelectedNode = Main().tree_ftp_server.Nodes(0).Nodes.Cast(Of TreeNode)().First(Function(n) n.Text = _name)
             End Sub)
    End Sub

    Public Function Nodes() As String()
        Return OnUI(Function() Main().tree_ftp_server.Nodes(0).Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).ToArray())
    End Function

    Public Function ListedItems() As String()
        Return OnUI(Function() Main().lv_ftp_server_items.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray())
    End Function

    Public Function Log() As String
        Return OnUI(Function() Main().rtb_log.Text)
    End Function

    ''' <summary>
    ''' Connects to the profile through the tree menu, with list and log emptied first, and waits for
    ''' the listing.
    ''' </summary>
    Public Sub Connect(ByVal _name As String, ByVal _listed As String)
        SelectProfile(_name)
        ClearListAndLog()
        Click(Main().VerbindenToolStripMenuItem)
        WaitListed(_listed)
    End Sub

    Public Sub ClearListAndLog()
        OnUI(Sub()
                 Main().lv_ftp_server_items.Items.Clear()
                 Main().rtb_log.Clear()
             End Sub)
    End Sub

    ''' <summary>
    ''' Waits until the list shows the entry and the listing has ended.
    ''' </summary>
    Public Sub WaitListed(ByVal _listed As String)
        WaitFor(Function() ListedItems().Contains(_listed) AndAlso Not OnUI(Function() Main().bgw_get_dir_list.IsBusy))
    End Sub

End Module
