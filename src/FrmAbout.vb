Public Class FrmAbout
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The form adds itself to FormsCollection.Forms here, and Dispose removes it again.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        FormsCollection.Forms.Add(Me)

    End Sub

End Class
