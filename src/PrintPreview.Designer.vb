<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrintPreview
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
        FormsCollection.Forms.Remove(Me)
    End Sub

    'Required by the Windows Form Designer  
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents PrintPreviewControl1 As System.Windows.Forms.PrintPreviewControl
    Friend WithEvents CboZoom As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents BtnPrint As System.Windows.Forms.Button
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents BtnRevise As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.PrintPreviewControl1 = New System.Windows.Forms.PrintPreviewControl
        Me.CboZoom = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.BtnPrint = New System.Windows.Forms.Button
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.BtnSave = New System.Windows.Forms.Button
        Me.BtnRevise = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'PrintPreviewControl1
        '
        Me.PrintPreviewControl1.AutoZoom = False
        Me.PrintPreviewControl1.Location = New System.Drawing.Point(8, 32)
        Me.PrintPreviewControl1.Name = "PrintPreviewControl1"
        Me.PrintPreviewControl1.Size = New System.Drawing.Size(664, 544)
        Me.PrintPreviewControl1.TabIndex = 0
        Me.PrintPreviewControl1.Zoom = 0.75
        '
        'CboZoom
        '
        Me.CboZoom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboZoom.Items.AddRange(New Object() {"10%", "25%", "50%", "75%", "100%", "150%", "200%"})
        Me.CboZoom.Location = New System.Drawing.Point(56, 3)
        Me.CboZoom.Name = "CboZoom"
        Me.CboZoom.Size = New System.Drawing.Size(121, 21)
        Me.CboZoom.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 16)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Zoom"
        '
        'BtnPrint
        '
        Me.BtnPrint.Location = New System.Drawing.Point(200, 0)
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.TabIndex = 4
        Me.BtnPrint.Text = "Print"
        '
        'BtnSave
        '
        Me.BtnSave.Location = New System.Drawing.Point(312, 0)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.TabIndex = 5
        Me.BtnSave.Text = "Save"
        '
        'BtnRevise
        '
        Me.BtnRevise.Location = New System.Drawing.Point(424, 0)
        Me.BtnRevise.Name = "BtnRevise"
        Me.BtnRevise.Size = New System.Drawing.Size(96, 23)
        Me.BtnRevise.TabIndex = 6
        Me.BtnRevise.Text = "Revise Design"
        '
        'PrintPreview
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(680, 581)
        Me.Controls.Add(Me.BtnRevise)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.BtnPrint)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CboZoom)
        Me.Controls.Add(Me.PrintPreviewControl1)
        Me.Name = "PrintPreview"
        Me.ShowInTaskbar = False
        Me.Text = "PrintPreview"
        Me.ResumeLayout(False)

    End Sub

End Class
