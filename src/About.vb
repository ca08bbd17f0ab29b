''' <summary>
''' Displays a fixed-size About dialog with the program name, plus version and last-updated text
''' taken from Form1 when it is built. The OK button, which is also the Enter-key accept button,
''' closes it, and the Closed handler then re-enables the Form1 passed to the constructor.
''' </summary>
Public Class About
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Kept only so the Closed handler can re-enable it, so the constructor's argument must not be
    ''' Nothing or closing the dialog fails.
    ''' </summary>
    Private MainWindow As Form1

#Region " Windows Form Designer generated code "

    Public Sub New(ByVal MainWindow As Form1)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Me.MainWindow = MainWindow
        Me.Label_Version.Text = "Version " + Form1.version_no
        Me.Label_LastUpdated.Text = "Last Updated " + Form1.LastUpdated
    End Sub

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

    Friend WithEvents Label_Name As System.Windows.Forms.Label
    Friend WithEvents Label_Version As System.Windows.Forms.Label
    Friend WithEvents Label_LastUpdated As System.Windows.Forms.Label
    Friend WithEvents Button_OK As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label_Name = New System.Windows.Forms.Label()
        Me.Label_Version = New System.Windows.Forms.Label()
        Me.Label_LastUpdated = New System.Windows.Forms.Label()
        Me.Button_OK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label_Name
        '
        Me.Label_Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label_Name.Location = New System.Drawing.Point(8, 8)
        Me.Label_Name.Name = "Label_Name"
        Me.Label_Name.Size = New System.Drawing.Size(240, 24)
        Me.Label_Name.TabIndex = 0
        Me.Label_Name.Text = "Mix'n'Match Hoster"
        Me.Label_Name.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Version
        '
        Me.Label_Version.Location = New System.Drawing.Point(8, 40)
        Me.Label_Version.Name = "Label_Version"
        Me.Label_Version.Size = New System.Drawing.Size(240, 16)
        Me.Label_Version.TabIndex = 1
        Me.Label_Version.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_LastUpdated
        '
        Me.Label_LastUpdated.Location = New System.Drawing.Point(8, 60)
        Me.Label_LastUpdated.Name = "Label_LastUpdated"
        Me.Label_LastUpdated.Size = New System.Drawing.Size(240, 16)
        Me.Label_LastUpdated.TabIndex = 2
        Me.Label_LastUpdated.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button_OK
        '
        Me.Button_OK.Location = New System.Drawing.Point(88, 88)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(80, 24)
        Me.Button_OK.TabIndex = 3
        Me.Button_OK.Text = "OK"
        '
        'About
        '
        Me.AcceptButton = Me.Button_OK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(256, 122)
        Me.Controls.Add(Me.Label_Name)
        Me.Controls.Add(Me.Label_Version)
        Me.Controls.Add(Me.Label_LastUpdated)
        Me.Controls.Add(Me.Button_OK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "About"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "About"
        Me.ResumeLayout(false)

    End Sub

#End Region

    Private Sub Button_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OK.Click
        Me.Close()
    End Sub

    Private Sub About_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' The main window disabled itself when it opened this one.
        MainWindow.Enabled = True
    End Sub

End Class
