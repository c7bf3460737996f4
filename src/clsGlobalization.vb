' Supplies translated texts for the user interface from two encrypted XML tables, one of control
' captions and one of messages. ReadXmlCulture must succeed first; until then the tables are
' Nothing and both lookups fall back to their defaults. GetMessage turns a code into message text.
' SetControlsAttribute walks the rows for one form and writes captions, list items, tab titles,
' menu texts and grid headers into its controls.
Imports System.IO
Imports System.Data
Imports System.Windows.Forms
Public Class clsGlobalization

    Dim pTableCntAttribute As DataTable
    Dim pTableCntMessages As DataTable


    ''' <summary>
    ''' Loads the caption table from AttrPath and the message table from MsgsPath, each the first
    ''' table of its decrypted DataSet. Returns False as soon as one cannot be read, so a failed
    ''' messages read leaves the caption table loaded. DecryptXML is inside the Try, so a missing or
    ''' undecryptable file is turned into False as well.
    ''' </summary>
    Function ReadXmlCulture(ByVal AttrPath As String, _
                            ByVal MsgsPath As String, ByVal CryptKey As String) As Boolean
        Dim ds As DataSet

        Dim clsSec As New clsSecurity
        clsSec.CryptKey = CryptKey
        Dim stream As Stream

        ds = New DataSet
        Try
            stream = clsSec.DecryptXML(AttrPath)
            Using stream
                ds.ReadXml(stream, XmlReadMode.ReadSchema)
            End Using
            pTableCntAttribute = ds.Tables(0)
        Catch ex As Exception
            Return False
        End Try

        ds = New DataSet
        Try
            stream = clsSec.DecryptXML(MsgsPath)
            Using stream
                ds.ReadXml(stream, XmlReadMode.ReadSchema)
            End Using
            pTableCntMessages = ds.Tables(0)
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function


    ''' <summary>
    ''' Tries the full key, then its first seven characters, so a code with appended details such as
    ''' "HelpF64530" falls back to the row for "HelpF64". If both fail, the text names the original
    ''' key.
    ''' </summary>
    Function GetMessage(ByVal MsgKey As String, Optional ByVal sSubst As String = "") As String
        Dim rows() As DataRow = Nothing
        Dim message As String = "Unknown message code " + MsgKey
        Try
            ' A key containing a quote makes the filter expression throw, which leads to the same
            ' fallback.
            rows = pTableCntMessages.Select("MessageKey='" + MsgKey + "'")
            message = rows(0).Item("MessageText").ToString
        Catch ex As Exception
            Try
                ' Keys shorter than seven characters make Substring throw, which keeps the
                ' unknown-code text.
                MsgKey = MsgKey.Substring(0, 7)
                rows = pTableCntMessages.Select("MessageKey='" + MsgKey + "'")
                message = rows(0).Item("MessageText").ToString
            Catch ex1 As Exception
            End Try
        End Try

        ' Placeholders in the stored text: %% takes sSubst, and && becomes a line break.
        message = message.Replace("%%", sSubst)
        message = message.Replace("&&", vbCrLf)
        GetMessage = message
    End Function

    ''' <summary>
    ''' Returns False only when the caption table cannot be queried, e.g. before ReadXmlCulture
    ''' succeeded. A failure inside a single control's update is swallowed and the method still
    ''' returns True, but a non-numeric ControlType or AttributeType throws out of it.
    ''' </summary>
    Public Function SetControlsAttribute(ByRef myForm As Form) As Boolean
        Dim rows() As DataRow = Nothing
        Try
            rows = pTableCntAttribute.Select("FormName='" + myForm.Name + "'")
        Catch ex As Exception
            Return False
        End Try
        For i = 0 To rows.GetLength(0) - 1
            Dim sCntName = rows(i).Item("ControlName").ToString
            Dim sParentCnt = rows(i).Item("ParentControl").ToString
            Dim iCntType = CInt(rows(i).Item("ControlType").ToString)
            Dim iAttrType = CInt(rows(i).Item("AttributeType").ToString)
            Dim sAttrText = rows(i).Item("AttrText").ToString

            ' Control type 1 stands for the form itself, whose title gets the text.
            If iCntType <> 1 Then
                Dim Cnt() As Control = Nothing
                Dim sCnt() As String = Nothing
                ' When a ParentControl is given, the search uses its first dot-separated segment,
                ' so for types other than 11 the text lands on that parent control.
                If sParentCnt.Trim = "" Then
                    Cnt = myForm.Controls.Find(sCntName, True)
                Else
                    sCnt = sParentCnt.Split(".")
                    Cnt = myForm.Controls.Find(sCnt(0), True)
                End If

                If Cnt.Length > 0 Then
                    Dim fCnt As Control = Cnt(0)
                    Try
                        Select Case iCntType
                            Case 2, 4, 6, 13
                                fCnt.Text = sAttrText
                            Case 3 '-----Combobox---
                                Dim ComboBox1 As ComboBox = fCnt
                                Dim CmbItems() As String = sAttrText.Split(",")
                                ComboBox1.Items.Clear()
                                For ii = 0 To CmbItems.Length - 1
                                    ComboBox1.Items.Add(CmbItems(ii))
                                Next
                            Case 5 '---panel
                            Case 7 '--- CheckedListBox---
                                Dim ChkBox1 As CheckedListBox = fCnt
                                Dim ChkItems() As String = sAttrText.Split(",")
                                ' Only existing items are renamed, by position. A list with fewer
                                ' texts than items throws partway, leaving the later items
                                ' unchanged.
                                For ij = 0 To ChkBox1.Items.Count - 1
                                    ChkBox1.Items.Item(ij) = ChkItems(ij)
                                Next
                            Case 8 '--- Tabcontrol----
                                Dim Tb1 As TabControl = fCnt
                                ' Tab titles are separated by $ rather than commas.
                                Dim TabItems() As String = sAttrText.Split("$")
                                For ik = 0 To Tb1.TabPages.Count - 1
                                    Tb1.TabPages(ik).Text = TabItems(ik)
                                Next

                            Case 9 '--- ListBox
                                Dim LsB1 As ListBox = fCnt
                                Dim LsItems() As String = sAttrText.Split(",")
                                For il = 0 To LsB1.Items.Count - 1
                                    LsB1.Items(il) = LsItems(il)
                                Next
                            Case 11 '-- MenuStrip
                                ' A ParentControl of "Menu" renames the top-level item named
                                ' sCntName, while "Menu.File" renames it among File's drop-down
                                ' items. Without a parent, sCnt is Nothing and the resulting
                                ' exception is swallowed.
                                If sCnt.Length > 0 Then
                                    Dim Cnt1() As Control = myForm.Controls.Find(sCnt(0), True)
                                    If Cnt1.Length > 0 Then
                                        Dim msT1 As MenuStrip = Cnt1(0)
                                        Select Case sCnt.Length
                                            Case 1
                                                msT1.Items(sCntName).Text = sAttrText
                                            Case 2
                                                Dim msCnt As ToolStripMenuItem = msT1.Items(sCnt(1))
                                                msCnt.DropDownItems(sCntName).Text = sAttrText
                                        End Select
                                    End If
                                End If
                            Case 12 '---Grid... -----
                                Dim GridItems() As String = sAttrText.Split(",")
                                Dim iC As Integer = 0
                                Dim G1 As DataGridView = fCnt
                                ' Headers are assigned in column order, so more columns than texts
                                ' throws after the earlier headers are set.
                                For Each lCol As DataGridViewColumn In G1.Columns
                                    lCol.HeaderText = GridItems(iC)
                                    iC += 1
                                Next
                            Case Else
                        End Select
                    Catch ex As Exception
                    End Try
                End If
            Else
                myForm.Text = sAttrText
            End If
        Next
        Return True
    End Function

End Class
