' Main window of the program. On load it sizes and places its buttons as fractions of the form
' size and decrypts a language index into tbLang, keeping only cultures whose text files exist. It
' then loads the current language's texts and opens the shared database connection. Once shown, it
' checks that the configured serial port exists and keeps reopening settings until a present port
' is chosen or the user cancels, which closes the form. The test and data-retrieval buttons open
' their dialogs only while MainConnection is open, and the Close button closes the connection
' before the form.
Imports System.IO
Imports System.IO.Ports

Public Class frmMain

    ''' <summary>
    ''' Clicking the form background shows frmMsgBox with three buttons and a long sample text, then
    ''' reports its mboxRetVal.
    ''' </summary>
    Private Sub frmMain_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
        With frmMsgBox
            .mboxCmd1Text = "TASTO 1"
            .mboxCmd2Text = "TASTO 2"
            .mboxCmd3Text = "TASTO 3"
            .mboxCmd1Tag = "TASTO 1"
            .mboxCmd2Tag = "TASTO 2"
            .mboxCmd3Tag = "TASTO 3"
            .mboxIcon = frmMsgBox.IconType.iError
            .mboxMsgText = "After Visual Basic students learn all about loops and conditional statements and subroutines, one of the next things that they often ask about is, ""How do I add a bitmap, a wav file, a custom cursor or some other special effect?"" One answer is resource files. When you add a resource file to your project, it's integrated directly in for maximum execution speed and minimum hassle packaging and deploying your application."
            .ShowDialog()
            MsgBox("Premuto " & .mboxRetVal.ToString)
        End With
    End Sub

    Private Sub frmMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The current culture's decimal separator is cached once at startup.
        DecimalSep = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator.ToString

        'placing buttons
        cmdTest.Location = New Point(Me.Width * 0.63, Me.Height * 0.16)
        ' A 1000x600 form puts the three main buttons at x 630 and y 96, 174 and 246.
        cmdDataRetrieve.Location = New Point(Me.Width * 0.63, Me.Height * 0.29)
        cmdSettings.Location = New Point(Me.Width * 0.63, Me.Height * 0.41)
        cmdHelp.Location = New Point(Me.Width * 0.89, Me.Height * 0.9)
        cmdClose.Location = New Point(Me.Width * 0.93, Me.Height * 0.9)
        lblVersion.Location = New Point(Me.Width * 0.01, Me.Height * 0.96)

        'adjust size of buttons
        cmdTest.Size = New Point(0.2375 * Me.Width, 0.08333333333333333 * Me.Height)
        ' Main buttons share cmdTest's size of 0.2375 of the width by one twelfth of the height,
        ' so a 1000x600 form gives 238x50.
        cmdDataRetrieve.Size = cmdTest.Size
        cmdSettings.Size = cmdTest.Size
        ' On a 1000x600 form the Help and Close buttons come out at 28x27.
        cmdHelp.Size = New Point(0.027777777777777776 * Me.Width, 0.044444444444444446 * Me.Height)
        cmdClose.Size = cmdHelp.Size

        'limit port timeout to no less than 5 seconds
        If objParam.ComTimeout < 5 Then objParam.ComTimeout = 5

        'compose plugin file path and check passwords
        Dim ObjSecurity As New clsSecurity
        ObjSecurity.CryptKey = "CRYPT_KEY_PLACEHOLDER"

        '------------------------
        'TEXT FILE PATH
        '------------------------
        TextFilePath = Application.StartupPath & "\App_LocalResource\TT_"

        'Smart culture initialization
        ConvPrepare()

        'Dataset initialization
        Dim dts As New DataSet
        ' If decryption or the XML read throws before dtb is assigned, the empty catch leaves dtb
        ' empty and the loop below adds no languages.
        Dim dtb As New DataTable

        Try
            'Compose plugin file path and check passwords
            Dim MsgSrc As Stream = ObjSecurity.DecryptXML(TextFilePath & "CCC.CXL")

            'Read Language File
            Using MsgSrc
                ' ReadSchema types the columns from the schema inside the decrypted XML, and those
                ' names and types are copied into tbLang.
                dts.ReadXml(MsgSrc, XmlReadMode.ReadSchema)
            End Using
            dtb = dts.Tables(0)

            For Each dtc As DataColumn In dtb.Columns
                tbLang.Columns.Add(dtc.ColumnName, dtc.DataType)
            Next

        Catch ex As Exception
        End Try

        ' k is the next tbLang row, and it advances only for cultures whose file exists.
        Dim k As Integer = 0

        For Each dtr As DataRow In dtb.Rows
            ' TextFilePath still ends in the TT_ prefix here, so culture code C maps to
            ' App_LocalResource\TT_C.CXL under the startup folder.
            Dim CodCult As String = TextFilePath & dtr("CodCulture").ToString & ".CXL"
            ' Items below are set by position, so the first three columns of the index file must
            ' be the id, code and description, in that order.
            If IO.File.Exists(CodCult.ToUpper) Then
                tbLang.Rows.Add()
                tbLang.Rows(k).Item(0) = dtr("IdCulture").ToString
                tbLang.Rows(k).Item(1) = dtr("CodCulture").ToString.ToUpper
                tbLang.Rows(k).Item(2) = dtr("DesCultura").ToString.ToUpper
                k = k + 1
            End If
        Next

        'compose current plugin file path
        TextFilePath = Application.StartupPath & "\App_LocalResource\TT_" & objParam.CodLanguage & ".CXL"
        ' The current language uses two files: TT_<code>.CXL for texts and TT_<code>_M.CXL for
        ' messages.
        MsgsFilePath = Application.StartupPath & "\App_LocalResource\TT_" & objParam.CodLanguage & "_M.CXL"


        'load local language preferences
        ObjGlobalization.ReadXmlCulture(TextFilePath, MsgsFilePath, "CRYPT_KEY_PLACEHOLDER")

        Try
            ' A connection failure is only reported and the form still opens. The Test and Data
            ' buttons check MainConnection.State before using the connection.
            OpenMainConnection(objParam.MainConnection)

        Catch exMy As Exception

            MessageBox.Show(exMy.Message, "Database connection error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click

        CloseMainConnection()
        Me.Close()
    End Sub

    Private Sub cmdSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSettings.Click

        frmSettings.ShowDialog()

    End Sub

    Private Sub cmdHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHelp.Click

        frmAbout.ShowDialog()

    End Sub

    Private Sub cmdTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTest.Click


        If MainConnection.State <> ConnectionState.Open Then
            MessageBox.Show("NO DATABASE CONNECTION AVAILABLE!", "Database connection error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        frmTesting.ShowDialog()

    End Sub

    Private Sub cmdDataRetrieve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDataRetrieve.Click


        If MainConnection.State <> ConnectionState.Open Then

            MessageBox.Show("NO DATABASE CONNECTION AVAILABLE!", "Database connection error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        With frmDataRetrieve
            ' LastJobID is set to -1 before each opening of the data-retrieval dialog.
            .LastJobID = -1
            .ShowDialog()
        End With

    End Sub

    ''' <summary>
    ''' Scans the system's serial port names for an exact match with objParam.SerialPort. It returns
    ''' False when nothing matches, including when no ports exist.
    ''' </summary>
    Private Function CheckComPort(ByVal sPort As String) As Boolean

        CheckComPort = False

        For Each s As String In My.Computer.Ports.SerialPortNames
            If s = objParam.SerialPort Then
                CheckComPort = True
                Exit For
            End If

        Next

    End Function

    Private Sub SelectAnotherPort()

        ShowSecondTab = True
        frmSettings.ShowDialog()

    End Sub

    ''' <summary>
    ''' Runs once the window is visible, so the port error and the settings dialog appear over the
    ''' main form.
    ''' </summary>
    Private Sub frmMain_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        Dim ChangedPort As Boolean = False

        If Not CheckComPort(objParam.SerialPort) Then
            Dim str As String = ""
            str = str & "THE RS232/USB PORT CONNECTED TO 'TENSOTESTER1-VIEW' IS NOT RESPONDING" & vbCrLf
            str = str & "La porta " & objParam.SerialPort & " non esiste!" & vbCrLf & vbCrLf
            str = str & "POSSIBLE REASONS" & vbCrLf
            str = str & "1) Serial cable is not connected to RS232/USB port" & vbCrLf
            str = str & "2) RS232/USB port does not exist" & vbCrLf
            str = str & "3) RS232/USB port is already used by another application!" & vbCrLf & vbCrLf
            str = str & "POSSIBLE SOLUTIONS" & vbCrLf
            str = str & "1) Connect serial cable to RS232/USB port" & vbCrLf
            str = str & "2) Close all applications" & vbCrLf
            str = str & "3) Select another RS232/USB port in the following form!" & vbCrLf & vbCrLf
            MessageBox.Show(str, "Serial port error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Each pass reopens settings on the second tab. The loop ends when the chosen port
            ' exists, or when the user picks Cancel, which also closes the main form. Retry goes
            ' round again.
            Do While Not ChangedPort
                SelectAnotherPort()
                If CheckComPort(objParam.SerialPort) Then
                    ChangedPort = True
                Else
                    If MessageBox.Show("No serial port selected." & vbCrLf & vbCrLf & "Would you like to retry?", "Serial port error", MessageBoxButtons.RetryCancel, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1) = DialogResult.Retry Then
                        ChangedPort = False
                    Else
                        ChangedPort = True
                        Me.Close()
                    End If
                End If
            Loop
        End If
    End Sub

End Class
