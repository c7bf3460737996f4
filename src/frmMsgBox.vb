''' <summary>
''' The caller sets the mbox properties, shows the form, then reads mboxRetVal.
''' </summary>
Public Class frmMsgBox
    'Bottoni di comando
    'Icona
    Enum IconType
        iError = 0
        iInfo = 1
        iQuestion = 2
        iWarning = 3
        iExit = 4
    End Enum
    'Variabili private per le proprietà
    Dim sCmd1_Text As String            'Testo del pulsante 1
    Dim sCmd2_Text As String            'Testo del pulsante 2
    Dim sCmd3_Text As String            'Testo del pulsante 3
    Dim sCmd1_Tag As String             'Tag del pulsante 1
    Dim sCmd2_Tag As String             'Tag del pulsante 2
    Dim sCmd3_Tag As String             'Tag del pulsante 3
    Dim sMsg_Text As String             'Testo del messaggio
    Dim sForm_Text As String            'Titolo della maschera
    Dim mboxIcon_Index As IconType   'Icona dell'mgsbox
    Dim sRetVal As String               'Tag pulsante premuto
    'Assegna un valore alle proprietà pubbliche
    'I valori verranno letti nella routine. Load().
    Public Property mboxCmd1Text() As String
        Get
            Return sCmd1_Text        'Testo del pulsante 1
        End Get
        Set(ByVal value As String)
            sCmd1_Text = value
        End Set
    End Property

    Public Property mboxCmd2Text() As String
        Get
            Return sCmd2_Text
        End Get
        Set(ByVal value As String)
            sCmd2_Text = value
        End Set
    End Property

    Public Property mboxCmd3Text() As String
        Get
            Return sCmd3_Text
        End Get
        Set(ByVal value As String)
            sCmd3_Text = value
        End Set
    End Property

    Public Property mboxCmd1Tag() As String
        Get
            Return sCmd1_Tag
        End Get
        Set(ByVal value As String)
            sCmd1_Tag = value
        End Set
    End Property

    Public Property mboxCmd2Tag() As String
        Get
            Return sCmd2_Tag
        End Get
        Set(ByVal value As String)
            sCmd2_Tag = value
        End Set
    End Property

    Public Property mboxCmd3Tag() As String
        Get
            Return sCmd3_Tag
        End Get
        Set(ByVal value As String)
            sCmd3_Tag = value
        End Set
    End Property

    Public Property mboxMsgText() As String
        Get
            Return sMsg_Text
        End Get
        Set(ByVal value As String)
            sMsg_Text = value
        End Set
    End Property

    Public Property mboxFormText() As String
        Get
            Return sForm_Text
        End Get
        Set(ByVal value As String)
            sForm_Text = value
        End Set
    End Property

    Public Property mboxIcon() As IconType
        Get
            Return mboxIcon_Index
        End Get
        Set(ByVal value As IconType)
            mboxIcon_Index = value
        End Set
    End Property

    Public Property mboxRetVal() As String
        Get
            Return sRetVal 'Tag del controllo
        End Get
        Set(ByVal value As String)
            sRetVal = value
        End Set
    End Property
    'All'apertura della maschera....
    Private Sub frmMsgBox_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'Inizializza le variabili
        sRetVal = ""                            'Tag del pulsante premuto = ""
        'Assegna i valori ai controlli --------------------------------------------------------------------------
        Me.Text = sForm_Text                    'Titolo della maschra
        lblMsg.Text = sMsg_Text                 'Testo del messaggio
        ' All three button texts must be set before Load, even if only to an empty string, because
        ' Trim is called on each one.
        cmd1.Text = sCmd1_Text.Trim              'Cmd1
        cmd2.Text = sCmd2_Text.Trim              'Cmd2
        cmd3.Text = sCmd3_Text.Trim              'Cmd3
        ' The tag of the pressed button becomes mboxRetVal.
        cmd1.Tag = sCmd1_Tag
        cmd2.Tag = sCmd2_Tag
        cmd3.Tag = sCmd3_Tag
        'Visualizza/Nasconde i pulsanti comando
        cmd1.Visible = (cmd1.Text <> "")         'Visibile se il nome del pulsante non è stringa vuota
        cmd2.Visible = (cmd2.Text <> "")         'Visibile se il nome del pulsante non è stringa vuota
        cmd3.Visible = (cmd3.Text <> "")         'Visibile se il nome del pulsante non è stringa vuota
        'Assegna l'icona
        Select Case mboxIcon_Index
            Case IconType.iError 'Errore
                pbIcon.BackgroundImage = My.Resources.Icon_Error
            Case IconType.iInfo 'Informazione
                pbIcon.BackgroundImage = My.Resources.Icon_Information
            Case IconType.iQuestion 'Domanda
                pbIcon.BackgroundImage = My.Resources.Icon_QuestionMark
            Case IconType.iWarning 'Avvertimento
                pbIcon.BackgroundImage = My.Resources.Icon_Warning
            Case IconType.iExit
                pbIcon.BackgroundImage = My.Resources.IconX

        End Select
        'Ridimensiona la maschera ----------------------------------------------------------------------------
        lblMsg.Width = 480                                                                      'Larghezza Label
        ' Each 450 px of measured text counts as one 28 px line, plus two spare lines. The label
        ' stays 480 px wide, which leaves some margin for word wrapping. Example: text 900 px wide
        ' gives (2 + 2) * 28 = 112 px.
        lblMsg.Height = ((TextWidth() / 450) + 2) * 28                                              'Altezza Label
        ' Each CrLf adds one more 28 px line, so a message with three line breaks gets 84 px
        ' extra.
        Dim iRow As Integer = InstrCount(lblMsg.Text, vbCrLf)
        lblMsg.Height = lblMsg.Height + iRow * 28
        'lblMSG ~> GRANDEZZA; cmd1, cmd2, cmd3 ~> POSIZIONE
        cmd1.Top = lblMsg.Top + lblMsg.Height + 20                                                  'Top Bottone
        cmd2.Top = cmd1.Top                                                                         'Top Bottone
        cmd3.Top = cmd1.Top                                                                         'Top Bottone
        Me.Height = cmd1.Top + cmd1.Height + 30                                                     'Altezza Form
        'Posizione della maschera ---------------------------------------------------------------------------
        StartPosition = FormStartPosition.CenterParent                                              'Posiziona sullo schermo
        Me.Refresh()
    End Sub
    'Pulsante 1
    Private Sub cmd1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd1.Click
        ' The pressed button's Tag becomes mboxRetVal, which the caller reads after the dialog
        ' closes.
        sRetVal = Me.cmd1.Tag
        'Libera le risorse……chiudi la maschera
        sCmd1_Text = ""
        sCmd2_Text = ""
        sCmd3_Text = ""
        sCmd1_Tag = ""
        sCmd2_Tag = ""
        sCmd3_Tag = ""
        sMsg_Text = ""
        sForm_Text = ""
        Me.Close()
    End Sub
    'Pulsante 2
    Private Sub cmd2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd2.Click
        sRetVal = Me.cmd2.Tag
        'Libera le risorse……chiudi la maschera
        sCmd1_Text = ""
        sCmd2_Text = ""
        sCmd3_Text = ""
        sCmd1_Tag = ""
        sCmd2_Tag = ""
        sCmd3_Tag = ""
        sMsg_Text = ""
        sForm_Text = ""
        Me.Close()
    End Sub
    'Pulsante 3
    Private Sub cmd3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd3.Click
        sRetVal = Me.cmd3.Tag
        'Libera le risorse……chiudi la maschera
        sCmd1_Text = ""
        sCmd2_Text = ""
        sCmd3_Text = ""
        sCmd1_Tag = ""
        sCmd2_Tag = ""
        sCmd3_Tag = ""
        sMsg_Text = ""
        sForm_Text = ""
        Me.Close()
    End Sub
    'Ritorna la larghezza del testo espressa in pixel del label lblMsg
    Private Function TextWidth() As Integer
        Using gfx As Graphics = lblMsg.CreateGraphics
            Return gfx.MeasureString(lblMsg.Text, lblMsg.Font).Width
        End Using
    End Function
    'Restituisce il numero di occorrenze (StringToFind) all'interno di una stringa (StringToSearch)
    Private Function InstrCount(ByVal StringToSearch As String, ByVal StringToFind As String) As Integer
        Dim Count As Integer
        ' A non-zero Len counts as True. UBound of the split array equals the number of
        ' separators: "a" & vbCrLf & "b" & vbCrLf splits into 3 parts, which gives 2.
        If Len(StringToFind) Then Count = UBound(Split(StringToSearch, StringToFind))
        Return Count
    End Function

End Class
