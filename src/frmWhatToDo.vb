''' <summary>
''' Offers four choices and hands back the pressed one through the shared value gWhatToDo, as 1 to
''' 4, then closes. On load the button matching the current gWhatToDo gets focus, so reopening the
''' form highlights the previous choice. Choice 4 asks for confirmation first.
''' </summary>
Public Class frmWhatToDo

    Private Sub frmWhatToDo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ObjGlobalization.SetControlsAttribute(Me)
        ' Any other value leaves the default focus.
        Select Case gWhatToDo
            Case 1
                Button1.Focus()
            Case 2
                Button2.Select()
            Case 3
                Button3.Select()
            Case 4
                Button4.Select()
        End Select
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        gWhatToDo = 1
        Me.Close()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        gWhatToDo = 2
        Me.Close()
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        gWhatToDo = 3
        Me.Close()
    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        With frmMsgBox
            .mboxFormText = ObjGlobalization.GetMessage("ZWarn", "")
            .mboxMsgText = ObjGlobalization.GetMessage("Msg115", "")
            .mboxIcon = frmMsgBox.IconType.iWarning
            .mboxCmd1Text = ObjGlobalization.GetMessage("ZYes", "")
            .mboxCmd2Text = ObjGlobalization.GetMessage("ZNo", "")
            .mboxCmd3Text = ""
            .mboxCmd1Tag = "Yes"
            .mboxCmd2Tag = "No"
            .mboxCmd3Tag = ""
            .ShowDialog()
            ' Only an explicit "No" cancels, leaving gWhatToDo unchanged and the form open; any
            ' other return value sets choice 4.
            If .mboxRetVal = "No" Then Exit Sub
        End With
        gWhatToDo = 4
        Me.Close()
    End Sub

End Class
