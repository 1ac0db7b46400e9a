' Polls a card reader on a timer and, once a tag is found, passes its hex ID to FrmAdminTagDef and
' closes the dialog with OK. Load turns on Timer1, and each tick calls scan. Scan reads the reader
' model and port from saved settings and takes one of three driver paths. Model 1 also writes
' PMcodeWrite into the tag through writecode. Model 3 starts a background read thread and hands
' polling to Timer2, which treats any text in TextBox1 as the ID; closing the form stops both
' timers and ends that loop.
Imports System.Threading
Public Class FrmAdminTagHFRead
    ''' <summary>
    ''' Hex string that writecode stores on the tag in the model 1 path.
    ''' </summary>
    Public PMcodeWrite As String
    Dim Tag As String = ""
    Dim count As Integer = 0

    ''=====================================
    Public Sub writecode()
        ' Authenticates with a 6-byte key built from hex text, then writes the first 32 hex
        ' characters of PMcodeWrite as 16 bytes. Any failure just exits, so scan cannot tell
        ' whether the write happened.
        Dim block_data(200) As Byte
        Dim pass(200) As Byte
        Dim Pass_temp As String
        Dim counter As Integer
        Dim block_addr As Byte
        Dim pass_len As Byte
        Dim key_nr As Integer
        Dim User_code As String

        Pass_temp = Trim("FFFFFFFFFFFF")
        If Len(Pass_temp) <> 12 Then
            MsgBox("خطا در انتقال اطلاعات به تگ", MsgBoxStyle.Critical, "اشکال")
            Exit Sub
        End If
        ' Each pair of hex characters becomes one byte: counter 0 reads characters 1-2 and counter
        ' 5 reads characters 11-12, which fills pass(0) to pass(5).
        For counter = 0 To 5
            pass(counter) = Val("&H" & Mid(Pass_temp, counter * 2 + 1, 2))
        Next counter

        key_nr = 1
        block_addr = 96

        ' Padding with 32 zeros and then cutting to 32 characters fills short codes with zeros:
        ' "1A2B" gives the bytes 1A, 2B and then fourteen 00. Longer codes are cut off.
        User_code = Trim(Microsoft.VisualBasic.Left(PMcodeWrite & "00000000000000000000000000000000", 32))
        ' Trim can shorten the text when PMcodeWrite starts with spaces, and the write is then
        ' skipped with no message.
        If Len(User_code) <> 32 Then
            Exit Sub
        End If
        For counter = 0 To 15
            block_data(counter) = Val("&H" & Mid(User_code, counter * 2 + 1, 2))
        Next counter

        pass_len = key_nr

        Dim Statusf As Integer

        ' Authentication of block 96 must succeed before the write; pass(0) gives the library the
        ' start of the key buffer.
        Statusf = rf_M1_authentication2(0, block_addr, pass_len, pass(0))
        If Statusf <> 0 Then
            MsgBox("امکان انتقال اطلاعات به تگ وجود ندارد", MsgBoxStyle.Critical, "اشکال")
            Exit Sub
        End If

        Statusf = rf_M1_write(0, pass_len, block_data(0))
        ' A failed write ends the method without a message, unlike a failed authentication.
        If Statusf <> 0 Then
            Exit Sub
        End If


    End Sub


    ''=====================================
    Public Sub scan()
        ' Runs on every Timer1 tick. Model values other than 1, 2 or 3 do nothing.
        Dim mlen As Byte
        Dim i As Integer
        Dim rflag As Short
        Dim readerNum As Integer
        Tag = ""
        Dim tag_id As String

        Dim mRet As Integer
        Dim mBufferJum(200) As Byte
        Dim portname As Integer
        Dim Model As Integer
        Dim baud As Integer = 9600
        Dim comstr As String
        Dim ComPort As String
        ' Both values come from the VB settings store. The port is used as a number for model 1
        ' and as the suffix of "COMx" for model 2.
        portname = GetSetting("Vista_proj_1", "MySettings", "RFID_portname", "")
        Model = GetSetting("Vista_proj_1", "MySettings", "ModelReader", "")
        If Model = 1 Then
            mRet = rf_init_com(portname, baud)
            If mRet <> 0 Then
                Exit Sub
            End If

            ' Model 1 runs request, anticollision and select in that order. Each failure closes
            ' the port before exiting, so the next tick can open it again.
            mRet = rf_request(0, &H52, rflag)
            If mRet <> 0 Then
                rf_ClosePort()
                Exit Sub
            End If

            mRet = rf_anticoll(0, 4, mBufferJum(0), mlen)
            If mRet <> 0 Then
                rf_ClosePort()
                Exit Sub
            End If

            tag_id = ""
            ' Each UID byte becomes two hex digits: 0x0A gives Hex "A", then "00A", then "0A".
            For readerNum = 0 To (mlen - 1)
                tag_id &= Microsoft.VisualBasic.Right("00" & Hex(mBufferJum(readerNum)), 2)
            Next

            mRet = rf_select(0, mBufferJum(0), 4, mlen)
            If tag_id.Length > 0 Then
                ' Timer1 is stopped first so no later tick runs scan again. Setting DialogResult
                ' closes a modal form once the handler returns.
                Timer1.Enabled = False
                writecode()
                FrmAdminTagDef.State = "tag_finded"
                FrmAdminTagDef.Scaned_Tag_id = tag_id
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
            mRet = rf_select(0, mBufferJum(0), 4, mlen)
            If mRet <> 0 Then
                Exit Sub
            End If
            rf_ClosePort()
        ElseIf Model = 2 Then
            tag_id = ""
            ' Str puts a leading space before positive numbers and Trim removes it, so 3 becomes
            ' "COM3".
            ComPort = "COM" & Trim(Str(portname))
            If MF_InitComm(ComPort, baud) = 0 Then
                If MF_Request(0, 0, cardT(0)) = 0 Then
                    If MF_Anticoll(0, cardSN(0)) = 0 Then
                        ' Builds an 8-character ID from the first four serial bytes, each padded
                        ' to two digits as in model 1. Model 2 writes nothing to the tag.
                        tag_id = Microsoft.VisualBasic.Right("00" & Hex(cardSN(0)), 2) & Microsoft.VisualBasic.Right("00" & Hex(cardSN(1)), 2) & Microsoft.VisualBasic.Right("00" & Hex(cardSN(2)), 2) & Microsoft.VisualBasic.Right("00" & Hex(cardSN(3)), 2)
                        If tag_id.Length > 0 Then
                            Timer1.Enabled = False
                            FrmAdminTagDef.State = "tag_finded"
                            FrmAdminTagDef.Scaned_Tag_id = tag_id
                            Me.DialogResult = Windows.Forms.DialogResult.OK
                            ' Every branch calls MF_ExitComm, so the port is released whichever
                            ' step failed; its result is ignored.
                            If MF_ExitComm() = 0 Then
                            End If
                        Else
                            If MF_ExitComm() = 0 Then
                            End If
                        End If
                    Else
                        If MF_ExitComm() = 0 Then
                        End If
                    End If
                Else
                    If MF_ExitComm() = 0 Then
                    End If
                End If
            Else
                If MF_ExitComm() = 0 Then
                End If
            End If

        ElseIf Model = 3 Then
            tag_id = ""
            UHF_Reader.Public.DemoPublic.tagList.Clear()
            TextBox1.Text = ""
            Dim comArray(31) As String
            ' SearchHids fills comArray and returns how many readers it found. On zero it
            ' disconnects and searches once more, and the loops leave comstr holding the last port
            ' found.
            readerNum = UHF_Reader.Public.PublicFunction.SearchHids(comArray)
            If readerNum = 0 Then
                UHF_Reader.Public.PublicFunction.DisConnectRLM()
                readerNum = UHF_Reader.Public.PublicFunction.SearchHids(comArray)
                If readerNum = 0 Then
                    Timer1.Enabled = False
                    MessageBox.Show("ریدر متصل نمی باشد")
                Else
                    For i = 0 To readerNum - 1
                        comstr = comArray(i)
                    Next
                End If
            Else
                For i = 0 To (readerNum - 1)
                    comstr = comArray(i)
                Next
            End If
            Dim PublicDM As FrmScan_Tag
            UHF_Reader.Public.DemoPublic.PublicDM = PublicDM
            comport = comstr
            ' comstr is Nothing when no reader was found, and VB compares Nothing as equal to "",
            ' so this test covers that case too.
            If comport = "" Then
                Timer1.Enabled = False
                MessageBox.Show("ریدر متصل نمی باشد")
                Exit Sub
            End If

            ' Fixed baud rate and CRC setting, applied before connecting.
            UHF_Reader.Public.PublicFunction.SelectBaudAndCrc(57600, 1)
            If UHF_Reader.Public.PublicFunction.ConnectRLM(comport) Then
                UHF_Reader.Public.DemoPublic.Enabel_flg = True
            Else
                MessageBox.Show("امکان برقراری ارتباط با ریدر نمی باشد")
            End If
            If UHF_Reader.Public.DemoPublic.Enabel_flg = False Then
                MessageBox.Show("لطفا دستگاه ریدر را متصل نمایید")
                Exit Sub
            End If

            ' Timer2 polls from here on instead of Timer1, so scan is not run again while the
            ' thread reads.
            Timer2.Enabled = True
            Timer1.Enabled = False
            Dim uii(63) As Byte
            Dim pwd(3) As Byte
            pwd(0) = 0
            pwd(1) = 0
            pwd(2) = 0
            pwd(3) = 0

            Dim p As Object
            ' Bank, start address, password and UII buffer that the read thread receives as its
            ' start argument.
            p = New UHF_Reader.Public.DemoPublic.Para With {.bank = 2, .addr = 0, .pwd = pwd, .withuii = False, .uii = uii}
            ' LoopEnable is set before the thread starts. FormClosed clears it.
            UHF_Reader.Public.DemoPublic.LoopEnable = True
            UHF_Reader.Public.DemoPublic.EPCThread = New Thread(AddressOf UHF_Reader.Public.PublicFunction.ReadDataThread_Timer)
            UHF_Reader.Public.DemoPublic.EPCThread.IsBackground = True
            UHF_Reader.Public.DemoPublic.EPCThread.Start(p)
        End If

    End Sub

    ''' <summary>
    ''' Disconnects only when LoopEnable is set, which happens only after model 3 started. Models 1
    ''' and 2 close their ports inside scan.
    ''' </summary>
    Private Sub FrmAdminTagHFRead_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Timer1.Enabled = False
        Timer2.Enabled = False
        If UHF_Reader.Public.DemoPublic.LoopEnable = True Then
            UHF_Reader.Public.DemoPublic.LoopEnable = False
            UHF_Reader.Public.PublicFunction.DisConnectRLM()
        End If


    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        scan()
    End Sub

    Private Sub FrmAdminTagHFRead_Load(sender As Object, e As EventArgs) Handles Me.Load
        TextBox1.Text = ""
        Timer1.Enabled = True
    End Sub

    Private Sub RadButton3_Click(sender As Object, e As EventArgs) Handles RadButton3.Click
        Timer1.Enabled = False
        Timer2.Enabled = False
        Me.Close()
    End Sub

    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        ' Hands this form to the shared module before each ShowLoop call.
        If UHF_Reader.Public.DemoPublic.LoopEnable = True Then
            UHF_Reader.Public.DemoPublic.PublicDM = Me
            UHF_Reader.Public.DemoPublic.ShowLoop()
        End If

        ' Any non-empty text is taken as the tag ID and closes the dialog with OK.
        If TextBox1.Text <> "" Then
            FrmAdminTagDef.State = "tag_finded"
            FrmAdminTagDef.Scaned_Tag_id = TextBox1.Text
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub
End Class
