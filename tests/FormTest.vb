<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test plays in a folder of its own with a chat file of its own for the chat client's
''' stand-in, and makes and shows Form1 as the program does. Every message box that opens is
''' answered with Answer, and its text is kept in Boxes; a file dialog is answered with DialogFile.
''' So no test waits on either.
''' </summary>
Public MustInherit Class FormTest
    Implements IDisposable

    Protected ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "mixnmatch-" + Guid.NewGuid().ToString("N"))
    Protected ReadOnly ChatFile As String = Path.Combine(Folder, "chat.txt")
    Protected ReadOnly Boxes As New List(Of String)
    Protected Answer As DialogResult = DialogResult.Yes
    Protected DialogFile As String
    Private Const Hidden = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
    Private WithEvents BoxCloser As New Timer With {.Interval = 50}

    Protected Sub New()
        Directory.CreateDirectory(Folder)
        Directory.SetCurrentDirectory(Folder)
        File.WriteAllText(ChatFile, "Chat window opened" + vbLf)
        Environment.SetEnvironmentVariable("DAPI_CHAT", ChatFile)
        Environment.SetEnvironmentVariable("DAPI_AVATAR", "Hoster")
        BoxCloser.Start()
    End Sub

    ''' <summary>
    ''' A new Form1 as a new start of the program makes it (Form1 keeps the game in Shared fields),
    ''' shown (Form1_Load runs), talking with the shortest delay.
    ''' </summary>
    Protected Function ShowForm1() As Form1
        Form1.hostname = "Unknown"
        Form1.RoundNumber = 0
        Form1.TBAN = 1
        For Each Table As Array In New Array() {Form1.MacroArray, Form1.AlreadyWon, Form1.myarround, Form1.myarround2, Form1.myarrday, Form1.myarrday2, Form1.myarrmonth, Form1.myarrmonth2, Form1.GetText, Form1.GetTextPick, Form1.RoundNames, Form1.RoundPick}
            Array.Clear(Table, 0, Table.Length)
        Next
        Dim Form As New Form1()
        Form.Show()
        Form.delay_num.SelectedIndex = 0
        Return Form
    End Function

    Protected Function Chat() As String
        Return File.ReadAllText(ChatFile)
    End Function

    ''' <summary>A player's whisper to the host, as the chat client shows it.</summary>
    Protected Sub Whisper(ByVal Player As String, ByVal Text As String)
        File.AppendAllText(ChatFile, "ESP from " + Player + ": " + Text + vbLf)
    End Sub

    ''' <summary>A started game that Alice and Bob have joined with their numbers.</summary>
    Protected Function StartWithAliceAndBob() As Form1
        Dim Form = ShowForm1()
        Form.NUD_Countdown.Value = 0
        Form.Button_Start.PerformClick()
        Whisper("Alice", "123456")
        Whisper("Bob", "654321")
        Form.Button_GetPicks.PerformClick()
        Return Form
    End Function

    ''' <summary>Gives a table points the way the host does: its view button, a name, Add.</summary>
    Protected Sub AddPoints(ByVal Form As Form1, ByVal View As Button, ByVal Player As String, ByVal Points As Integer)
        View.PerformClick()
        Form.tb_pointsmanual.Text = Player
        Form.NUD_manualadd.Value = Points
        Form.Button_addpoints.PerformClick()
    End Sub

    Private Sub BoxCloser_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles BoxCloser.Tick
        For Each Box As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Box.GetType().Name = "MessageBoxForm" AndAlso Box.DialogResult = DialogResult.None Then
                Boxes.Add(Box.GetType().GetField("msgbox_text", Hidden).GetValue(Box))
                Box.DialogResult = Answer
            ElseIf Box.GetType().Name = "DialogForm" AndAlso Box.DialogResult = DialogResult.None Then
                ' Mono's file dialog: go to the test's folder, type the file name, press Open or Save.
                Dim Dialog = Box.GetType().GetField("owner", Hidden).GetValue(Box)
                Dim View = GetType(FileDialog).GetField("mwfFileView", Hidden).GetValue(Dialog)
                View.GetType().GetMethod("ChangeDirectory", {GetType(Object), GetType(String)}).Invoke(View, {Nothing, Folder})
                CType(GetType(FileDialog).GetField("fileNameComboBox", Hidden).GetValue(Dialog), ComboBox).Text = DialogFile
                Box.BeginInvoke(New MethodInvoker(AddressOf CType(GetType(FileDialog).GetField("openSaveButton", Hidden).GetValue(Dialog), Button).PerformClick))
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        BoxCloser.Dispose()
        For Each Window As Form In Application.OpenForms.Cast(Of Form)().ToList()
            Window.Dispose()
        Next
        Directory.SetCurrentDirectory(Path.GetTempPath())
        Directory.Delete(Folder, True)
    End Sub

End Class
