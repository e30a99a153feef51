' Loads the unit system, a height value and the welcome flag from Globals into the controls when
' the dialog opens. Switching the unit radio buttons converts the shown height between feet and
' meters. OK writes each setting to the registry, and Globals changes only for entries that were
' saved.
Imports System.Globalization

Public Class frmPreferences
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' The culture's decimal separator, used to build literals like 0.305 so they convert to Double
    ''' under any locale.
    ''' </summary>
    Dim sDecSep As String = NumberFormatInfo.CurrentInfo.NumberDecimalSeparator

    Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        FormsCollection.Forms.Add(Me)
        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub frmPreferences_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strUnits As String = Globals.Units
        Select Case strUnits
            Case "english"
                RdoEnglish.Checked = True
                lblByUnits.Text = "Feet"
                txtLH.Text = Globals.LH
            Case "metric"
                RdoMetric.Checked = True
                lblByUnits.Text = "Meters"
                txtLH.Text = Globals.LH
            ' With no stored units, the default of 1.22 is shown with English selected.
            Case ""
                txtLH.Text = CDbl("1" & sDecSep & "22")
                RdoEnglish.Checked = True
        End Select

        ' Only "1" counts as enabled; any other stored value unchecks the box.
        If Globals.ShowWelcome = "1" Then
            chkWelcome.Checked = True
        Else
            chkWelcome.Checked = False
        End If
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Dim strErr As String
        Dim strVal As String
        If RdoEnglish.Checked Then strVal = "english"
        If RdoMetric.Checked Then strVal = "metric"
        ' The three settings are written independently. A failed write leaves its Globals value
        ' unchanged and shows the error text returned through strErr.
        If Globals.WriteRegistryEntry("UNITS", strVal, strErr) = False Then
            MsgBox("Error Occurred, save values" & vbCr & strErr)
        Else
            Globals.Units = strVal
        End If
        If Globals.WriteRegistryEntry("LH", txtLH.Text, strErr) = False Then
            MsgBox("Error Occurred, save values" & vbCr & strErr)
        Else
            Globals.LH = txtLH.Text
        End If

        Dim strWelcome As String
        If chkWelcome.Checked = True Then
            strWelcome = "1"
        Else
            strWelcome = "0"
        End If
        If Globals.WriteRegistryEntry("Welcome", strWelcome, strErr) = False Then
            MsgBox("Error Occurred, save values" & vbCr & strErr)
        Else
            Globals.ShowWelcome = strWelcome
        End If
    End Sub

    Private Sub RdoEnglish_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdoEnglish.CheckedChanged
        If RdoEnglish.Checked Then
            lblByUnits.Text = "Feet"
            If IsNumeric(txtLH.Text) Then
                ' This handler runs when English becomes checked and converts meters to feet, so
                ' 1.22 / 0.305 gives 4.
                txtLH.Text = txtLH.Text / ("0" & sDecSep & "305")
            End If
        End If

    End Sub

    Private Sub RdoMetric_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdoMetric.CheckedChanged
        If RdoMetric.Checked Then
            lblByUnits.Text = "Meters"
            If IsNumeric(txtLH.Text) Then
                ' This handler runs when Metric becomes checked and converts feet back to meters,
                ' so 4 * 0.305 gives 1.22.
                txtLH.Text = txtLH.Text * ("0" & sDecSep & "305")
            End If
        End If

    End Sub

    Private Sub txtLH_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLH.TextChanged

    End Sub

End Class
