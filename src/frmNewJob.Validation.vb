' Filters keystrokes and validates entries on the new-job form. The key handlers map decimal keys
' to the separator in DecimalSep and stop typing into combo boxes. Each Validating handler passes
' its text box's text and a type code to ValidVal and puts the result straight into e.Cancel, so a
' True result keeps focus in the box. Changing the article text rebuilds the form caption.
Imports System.Data.SqlClient
Imports System.ComponentModel

Partial Public Class frmNewJob
    Inherits System.Windows.Forms.Form

    Private Sub txbFEscaleElongMax_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txbFEscaleElongMax.KeyPress

        ' Both '.' and ',' become DecimalSep, so either key gives the same separator and CDbl in
        ' ValidVal can read the entry.
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = CChar(DecimalSep)
        End If

    End Sub

    Private Sub cmbTenacityUnit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbTenacityUnit.KeyDown

        'annulla immissione in casella di testo combo
        If e.KeyCode <> Keys.Down And e.KeyCode <> Keys.Up Then
            ' All keys except Up and Down are dropped, so the selection changes only through the
            ' arrow keys or the list, never through typed text.
            e.SuppressKeyPress = True
        End If

    End Sub

    Private Sub cmbPrintLanguage1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbPrintLanguage1.KeyDown

        'annulla immissione in casella di testo combo
        If e.KeyCode <> Keys.Down And e.KeyCode <> Keys.Up Then
            e.SuppressKeyPress = True
        End If

    End Sub

    Private Sub cmbPrintLanguage2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbPrintLanguage2.KeyDown

        'annulla immissione in casella di testo combo
        If e.KeyCode <> Keys.Down And e.KeyCode <> Keys.Up Then
            e.SuppressKeyPress = True
        End If

    End Sub

    Private Sub txbNtests_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txbNtests.Validating

        e.Cancel = ValidVal(txbNtests.Text, 1)

    End Sub

    Private Sub txbNsamples_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txbNsamples.Validating

        e.Cancel = ValidVal(txbNsamples.Text, 0)

    End Sub

    ''' <summary>
    ''' Returns True when the value fails, to match e.Cancel, and False when it passes. Text that is
    ''' not numeric, including an empty box, always fails. Codes 0 and 4 allow 0 to 9999 and code 1
    ''' allows 1 to 9. Codes 2 and 3 get their bounds by converting fixed millimetre values into the
    ''' selected elongation unit. Any other code keeps both bounds at 0, so only zero passes.
    ''' </summary>
    Private Function ValidVal(ByVal sVal As String, ByVal iType As Integer) As Boolean

        'variabili locali
        Dim fVal As Double
        Dim fMin As Double
        Dim fMax As Double
        Dim fRetVal As Boolean

        'inizializza test di validazione OK
        fRetVal = True

        'calcola valore numerico
        If IsNumeric(sVal) Then

            'controllo provenienza dato numerico
            fVal = CDbl(sVal)

        Else

            Return fRetVal

        End If

        'valore massimo e minimo in funzione del tipo di provenienza
        fMin = 0.0
        fMax = 0.0

        Select Case iType

            Case 0, 4

                fMin = 0
                fMax = 9999

            Case 1

                fMin = 1
                fMax = 9

            Case 2

                'calcola min max preselezionati velocita' prova
                Dim iUdmEl As Integer = SelectedElongation
                ' Unit codes below 2 are moved up by 2 before conversion, for example 0 becomes 2
                ' and 1 becomes 3.
                If iUdmEl < 2 Then iUdmEl += 2
                ' Speed bounds come from 50 and 5000 in mm, converted to that unit.
                fMin = CnElongation(Udm_Elongation.mm, CType(iUdmEl, Udm_Elongation), 50.0, 0.0)
                fMax = CnElongation(Udm_Elongation.mm, CType(iUdmEl, Udm_Elongation), 5000.0, 0.0)

            Case 3

                'calcola min max preselezionati lunghezza iniziale
                Dim iUdmEl As Integer = SelectedElongation
                If iUdmEl < 2 Then iUdmEl += 2
                ' Initial-length bounds come from 100 and 500 in mm.
                fMin = CnElongation(Udm_Elongation.mm, CType(iUdmEl, Udm_Elongation), 100.0, 0.0)
                fMax = CnElongation(Udm_Elongation.mm, CType(iUdmEl, Udm_Elongation), 500.0, 0.0)

        End Select


        'controlla range
        If fVal < fMin Or fVal > fMax Then
            ' Both bounds are inclusive. With code 1, "9" passes and "10" fails, which cancels
            ' validation.
            Return fRetVal
        End If

        'validazione ok
        fRetVal = False

        Return fRetVal

    End Function

    Private Sub txbTestingSpeed_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txbTestingSpeed.Validating

        e.Cancel = ValidVal(txbTestingSpeed.Text, 2)

    End Sub

    Private Sub txbIniLength_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txbIniLength.Validating

        e.Cancel = ValidVal(txbIniLength.Text, 3)

    End Sub

    Private Sub txbPreTension_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txbPreTension.Validating

        e.Cancel = ValidVal(txbPreTension.Text, 4)

    End Sub

    Private Sub cmbArticle_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbArticle.TextChanged


        Dim sText As String = ""

        ' A blank or whitespace-only article falls back to the measure type text for the caption.
        If Me.cmbArticle.Text.Trim = "" Then
            sText = Me.cmbMeasureType.Text
        Else
            sText = Me.cmbArticle.Text
        End If

        ' RunningMode values 0, 1 and 3 each pick a message key. Any other mode leaves the caption
        ' as it was.
        Select Case RunningMode

            Case 0
                Me.Text = ObjGlobalization.GetMessage("ZNewJob1", sText)
            Case 1
                Me.Text = ObjGlobalization.GetMessage("ZNewJob2", sText)
            Case 3
                Me.Text = ObjGlobalization.GetMessage("ZNewJob4", sText)

        End Select

    End Sub

End Class
