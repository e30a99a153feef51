''' <summary>
''' Splash form that shows the application's startup folder and a checkbox for the welcome setting.
''' On load the checkbox is set from the shared ShowWelcome value. Next saves the opposite flag to
''' the registry under "Welcome", copies it to the shared value only if the write succeeds, then
''' closes the form.
''' </summary>
Public Class AppSplash
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

#Region "Splash Load"
    Private Sub AppSplash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A stored "1" leaves the box unchecked, and any other value checks it.
        If ShowWelcome = "1" Then
            Me.ChkWelcome.Checked = False
        Else
            Me.ChkWelcome.Checked = True
        End If
        Me.lblLocation.Text = Application.StartupPath
    End Sub
#End Region

#Region "Next"
    Private Sub BtnNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnNext.Click
        ' This local hides Globals.ShowWelcome, so the shared value is reached as
        ' Globals.ShowWelcome below.
        Dim ShowWelcome As String
        Dim ErrorString As String
        If Me.ChkWelcome.Checked Then
            ' Checked saves "0", which is the reverse of the load logic, so the box reopens in the
            ' same state.
            ShowWelcome = "0"
        Else
            ShowWelcome = "1"
        End If

        If WriteRegistryEntry("Welcome", ShowWelcome, ErrorString) = False Then
            MsgBox("Error Occurred, save values" & Chr(13) & ErrorString)
        Else
            Globals.ShowWelcome = ShowWelcome

        End If
        ' OK is returned even when the registry write failed.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
#End Region


    Private Sub PictureBox5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        ' Clicking the picture toggles the checkbox.
        If Me.ChkWelcome.Checked Then ChkWelcome.Checked = False Else ChkWelcome.Checked = True
    End Sub
End Class
