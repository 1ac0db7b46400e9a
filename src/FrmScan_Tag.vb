' Polls an RFID reader for a card ID and passes it to one of two other forms, chosen by
' Active_User. Timer1 is switched on at load and calls scan on each tick, and the reader model
' stored in the settings picks one of three paths. Models 1 and 2 read a card serial at once; on
' success they stop Timer1, set State and Scaned_Tag_id on FrmMojri or FrmGozaresh_1, and set
' DialogResult to OK. Model 3 connects, starts a background read thread and hands polling from
' Timer1 to Timer2, which reports TextBox1's text the same way. The lost-tag button instead
' reports an empty ID with State faghede_tag to FrmMojri.
Imports Telerik.WinControls
Imports MiveRa.UHF_Reader.[Public]
Public Class FrmScan_Tag

    Enum enum_User As Short
        مجری = 1
        بازرس = 2
        
    End Enum
    Dim Tag As String = ""
    ''' <summary>
    ''' Decides which form receives the result: مجری sends it to FrmMojri, and any other value sends
    ''' it to FrmGozaresh_1.
    ''' </summary>
    Public Active_User As enum_User = enum_User.مجری
    Dim count As Integer = 0
    ''' <summary>
    ''' Runs once per Timer1 tick, so a failed read just ends quietly and the next tick tries again.
    ''' </summary>
    Sub scan()
        Tag = ""
        Dim code As Integer
        Dim rbyte(200) As Byte
        Dim statusx As Short
        Dim baud As Integer
        ' Both settings must hold integer text, because CType throws on text that is not a number.
        Dim ComNo = CType(GetSetting("Vista_proj_1", "MySettings", "RFID_portname", ""), Integer)
        Dim _ModelReader = CType(GetSetting("Vista_proj_1", "MySettings", "ModelReader", ""), Integer)
        baud = 9600

        ' Model 1 runs init, request and anticollision in that order, and a nonzero return code
        ' from any of them ends this attempt.
        If _ModelReader = 1 Then
            code = rf_init_com(ComNo, baud)
            If code <> 0 Then
                Exit Sub
            End If
            code = rf_request(0, &H52S, statusx)
            If code <> 0 Then
                Exit Sub
            End If
            Dim len As Byte
            code = rf_anticoll(0, 4, rbyte(0), len)
            If code <> 0 Then
                Exit Sub
            End If
            Dim cardid As String
            cardid = ""
            ' The first len bytes of rbyte become two uppercase hex digits each, so 0x0A then 0xFF
            ' gives "0AFF". If len is 0 the loop does not run, cardid stays empty and nothing is
            ' reported.
            For i = 0 To len - 1
                cardid = cardid & Microsoft.VisualBasic.Right("00" & Hex(rbyte(i)), 2)
            Next
            If cardid.Length > 0 Then
                Timer1.Enabled = False
                If Active_User = enum_User.مجری Then

                    FrmMojri.State = "tag_finded"
                    FrmMojri.Scaned_Tag_id = cardid
                    ' On a form shown with ShowDialog, setting DialogResult also closes it.
                    Me.DialogResult = Windows.Forms.DialogResult.OK

                Else
                    FrmGozaresh_1.State = "tag_finded"
                    FrmGozaresh_1.Scaned_Tag_id = cardid
                    Me.DialogResult = Windows.Forms.DialogResult.OK

                End If
            End If

            code = rf_select(0, rbyte(0), 4, len)
            
            If code <> 0 Then
                Exit Sub
            End If
            rf_ClosePort()
        ElseIf _ModelReader = 2 Then
            Dim szCardID As String
            szCardID = ""
            Dim PortNo As String
            ' Str gives a positive number a leading space and Trim removes it, so 3 becomes
            ' "COM3".
            PortNo = "COM" & Trim(Str(ComNo))
            If (MF_InitComm(PortNo, baud) = 0) Then
                If (MF_Request(0, 0, cardT(0)) = 0) Then
                    If (MF_Anticoll(0, cardSN(0)) = 0) Then
                        ' Four serial bytes become eight hex digits (1, 35, 69, 103 gives
                        ' "01234567"), so the length check below always passes.
                        szCardID = Microsoft.VisualBasic.Right("00" & Hex(cardSN(0)), 2) & Microsoft.VisualBasic.Right("00" & Hex(cardSN(1)), 2) & Microsoft.VisualBasic.Right("00" & Hex(cardSN(2)), 2) & Microsoft.VisualBasic.Right("00" & Hex(cardSN(3)), 2)
                        If szCardID.Length > 0 Then
                            Timer1.Enabled = False
                            If Active_User = enum_User.مجری Then

                                FrmMojri.State = "tag_finded"
                                FrmMojri.Scaned_Tag_id = szCardID
                                Me.DialogResult = Windows.Forms.DialogResult.OK

                            Else
                                FrmGozaresh_1.State = "tag_finded"
                                FrmGozaresh_1.Scaned_Tag_id = szCardID
                                Me.DialogResult = Windows.Forms.DialogResult.OK

                            End If
                            ' MF_ExitComm is called on every model 2 path, including a failed
                            ' init, so the port is released after each attempt.
                            If (MF_ExitComm() = 0) Then
                            End If
                        Else
                            If (MF_ExitComm() = 0) Then
                            End If
                        End If
                    Else
                        If (MF_ExitComm() = 0) Then
                        End If
                    End If
                Else
                    If (MF_ExitComm() = 0) Then
                    End If
                End If
            Else
                If (MF_ExitComm() = 0) Then
                End If
            End If
        ElseIf _ModelReader = 3 Then
            Dim cardid As String
            cardid = ""
            ' Earlier tags and text are cleared because Timer2 treats any text in TextBox1 as a
            ' found tag.
            DemoPublic.tagList.Clear()
            TextBox1.Text = ""
            Dim hidList() As String = New String(31) {}
            Dim hidName As String
            ' SearchHids fills hidList and returns the number found. When it finds none, the RLM
            ' link is dropped and the search is tried once more. The loops leave hidName holding
            ' the last entry.
            Dim hModel As Integer = PublicFunction.SearchHids(hidList)
            If (hModel = 0) Then
                PublicFunction.DisConnectRLM()
                hModel = PublicFunction.SearchHids(hidList)
                If (hModel = 0) Then
                    MessageBox.Show("ریدر متصل نمی باشد")
                Else
                    For i As Integer = 0 To hModel - 1
                        hidName = hidList(i)
                    Next
                End If
            Else
                For i As Integer = 0 To hModel - 1
                    hidName = hidList(i)
                Next

            End If
            Dim dm As FrmScan_Tag
            DemoPublic.PublicDM = dm
            Dim com As String = hidName
            ' In VB, Nothing equals "", so this also catches the case where no device was found
            ' and hidName was never assigned.
            If com = "" Then
                MessageBox.Show("ریدر متصل نمی باشد")

                Return
            End If
            PublicFunction.SelectBaudAndCrc(57600, 1)
            If PublicFunction.ConnectRLM(com) Then
                DemoPublic.Enabel_flg = True
            Else

                MessageBox.Show("امکان برقراری ارتباط با ریدر نمی باشد")
            End If
            If Not DemoPublic.Enabel_flg Then
                MessageBox.Show("لطفا دستگاه ریدر را متصل نمایید")

                Return
            End If


            ' Timer1 is stopped so scan, and with it a second read thread, does not run again;
            ' Timer2 takes over watching for a result.
            Timer2.Enabled = True
            Timer1.Enabled = False

            Dim uii() As Byte = New Byte((64) - 1) {}
            Dim tmpArr() As Byte = New Byte((4) - 1) {}
            tmpArr(0) = &H0S
            tmpArr(1) = &H0S
            tmpArr(2) = &H0S
            tmpArr(3) = &H0S
            Dim pwd() As Byte = tmpArr
            ' Read settings for the thread: bank 2 from address 0, the four-byte pwd, no UII
            ' filter, and a 64-byte UII buffer.
            Dim arg As Object = New DemoPublic.Para() With {.bank = 2, _
                                                 .addr = 0, _
                                                 .pwd = pwd, _
                                                 .withuii = False, _
                                                 .uii = uii}
            ' LoopEnable is set before the thread starts because Timer2 checks it on every tick.
            DemoPublic.LoopEnable = True
            DemoPublic.EPCThread = New System.Threading.Thread(New System.Threading.ParameterizedThreadStart(AddressOf PublicFunction.ReadDataThread_Timer))
            ' As a background thread it does not keep the process alive after the forms close.
            DemoPublic.EPCThread.IsBackground = True
            DemoPublic.EPCThread.Start(arg)
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        scan()
    End Sub

   
    Private Sub FrmScan_Tag_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        ' Both timers are stopped only while Timer1 is still running.
        If Timer1.Enabled = True Then
            Timer1.Enabled = False
            Timer2.Enabled = False
        End If
    End Sub

    Private Sub FrmScan_Tag_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Text = ""
        ' Starts polling; the first scan comes on the first Timer1 tick.
        Timer1.Enabled = True
    End Sub

    Private Sub RadButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadButton3.Click
        Timer1.Enabled = False
        Timer2.Enabled = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Always reports to FrmMojri, whatever Active_User holds.
    ''' </summary>
    Private Sub BtnFaghedeTag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFaghedeTag.Click
        Timer1.Enabled = False
        FrmMojri.Scaned_Tag_id = ""
        FrmMojri.State = "faghede_tag"
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick

        ' ShowLoop gets this form through DemoPublic.PublicDM, which is set again on every tick.
        If DemoPublic.LoopEnable Then
            DemoPublic.PublicDM = Me
            DemoPublic.ShowLoop()
        End If

        ' Any non-empty text is taken as the scanned tag ID and routed like the model 1 and 2
        ' results.
        If TextBox1.Text <> "" Then


            If Active_User = enum_User.مجری Then
                FrmMojri.State = "tag_finded"
                FrmMojri.Scaned_Tag_id = TextBox1.Text
                Me.DialogResult = Windows.Forms.DialogResult.OK
              
            Else
                FrmGozaresh_1.State = "tag_finded"
                FrmGozaresh_1.Scaned_Tag_id = TextBox1.Text
                Me.DialogResult = Windows.Forms.DialogResult.OK
               
            End If

        End If

    End Sub
End Class
