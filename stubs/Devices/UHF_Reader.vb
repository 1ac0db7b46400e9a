' Stand-in for the UHF RFID reader classes the program imports as MiveRa.UHF_Reader.Public (DemoPublic,
' PublicFunction, DemoPublic.Para), which in the original sit over the USB HID UHF reader's DLL.
' The stand-in reader is one HID device; the tag it sees is the tag file (TagFile.vb, line UHF=).
' Called members only (FrmScan_Tag, FrmAdminTagHFRead, FrmAdminTagDef).
Imports System.Threading
Imports Devices

Namespace MiveRa.UHF_Reader.[Public]

    Public NotInheritable Class DemoPublic

        Private Sub New()
        End Sub

        ''' <summary>Read arguments for ReadDataThread_Timer: memory bank (0 reserved, 1 EPC, 2 TID, 3 user),
        ''' word address, access password, and an optional UII the tag must have.</summary>
        Public Class Para
            Public bank As Byte
            Public addr As Integer
            Public pwd As Byte()
            Public withuii As Boolean
            Public uii As Byte()
        End Class

        ''' <summary>Tags read by the thread (hex), oldest first.</summary>
        Public Shared tagList As New List(Of String)
        ''' <summary>The form that ShowLoop / ShowLoopNew put the tag on.</summary>
        Public Shared PublicDM As Object
        Public Shared Enabel_flg As Boolean
        Public Shared LoopEnable As Boolean
        Public Shared EPCThread As Thread

        ''' <summary>Puts the first tag read into PublicDM.TextBox1 and ends the read loop.</summary>
        Public Shared Sub ShowLoop()
            Dim tag As String = FirstTag()
            If tag Is Nothing OrElse PublicDM Is Nothing Then Exit Sub
            LoopEnable = False
            SetText("TextBox1", tag)
        End Sub

        ''' <summary>Waits (up to 3 s) for the thread's first tag and puts it into PublicDM.TxtUHFRfid.</summary>
        Public Shared Sub ShowLoopNew()
            Dim until As Date = Now.AddSeconds(3)
            Dim tag As String = FirstTag()
            While tag Is Nothing AndAlso LoopEnable AndAlso Now < until
                Application.DoEvents()
                Thread.Sleep(50)
                tag = FirstTag()
            End While
            LoopEnable = False
            If tag IsNot Nothing AndAlso PublicDM IsNot Nothing Then SetText("TxtUHFRfid", tag)
        End Sub

        ''' <summary>The forms' controls are Friend (out of reach of late binding from here), so the box is found by its name.</summary>
        Private Shared Sub SetText(controlName As String, text As String)
            Dim found As Control() = CType(PublicDM, Control).Controls.Find(controlName, True)
            If found.Length > 0 Then found(0).Text = text
        End Sub

        Private Shared Function FirstTag() As String
            SyncLock tagList
                If tagList.Count = 0 Then Return Nothing
                Return tagList(0)
            End SyncLock
        End Function

    End Class

    Public NotInheritable Class PublicFunction

        Private Const ReaderName As String = "HID#MiveRa stand-in UHF reader"
        Private Shared Connected As Boolean
        Private Shared Baud As Integer
        Private Shared Crc As Integer

        Private Sub New()
        End Sub

        ''' <summary>Fills hidList with the HID readers present and returns how many.</summary>
        Public Shared Function SearchHids(hidList As String()) As Integer
            hidList(0) = ReaderName
            Return 1
        End Function

        Public Shared Sub SelectBaudAndCrc(baudRate As Integer, crcMode As Integer)
            Baud = baudRate
            Crc = crcMode
        End Sub

        Public Shared Function ConnectRLM(name As String) As Boolean
            Connected = (name = ReaderName)
            Return Connected
        End Function

        Public Shared Sub DisConnectRLM()
            DemoPublic.LoopEnable = False
            DemoPublic.Enabel_flg = False
            Connected = False
        End Sub

        ''' <summary>Thread body: while LoopEnable, reads the asked bank of the tag on the reader every 100 ms
        ''' and adds the data (hex) to tagList.</summary>
        Public Shared Sub ReadDataThread_Timer(arg As Object)
            Dim p As DemoPublic.Para = CType(arg, DemoPublic.Para)
            While DemoPublic.LoopEnable AndAlso Connected
                Dim data As String = ReadBank(p)
                If data IsNot Nothing Then
                    SyncLock DemoPublic.tagList
                        If Not DemoPublic.tagList.Contains(data) Then DemoPublic.tagList.Add(data)
                    End SyncLock
                End If
                Thread.Sleep(100)
            End While
        End Sub

        ''' <summary>The tag file holds the tag id (UHF=) as its TID bank (2) and EPC bank (1); addr counts 16-bit words.</summary>
        Private Shared Function ReadBank(p As DemoPublic.Para) As String
            Dim id As Byte() = TagFile.Value("UHF")
            If id Is Nothing OrElse (p.bank <> 1 AndAlso p.bank <> 2) OrElse p.addr * 2 >= id.Length Then Return Nothing
            If p.withuii AndAlso p.uii IsNot Nothing AndAlso TagFile.ToHex(p.uii, 0, Math.Min(p.uii.Length, id.Length)) <> TagFile.ToHex(id, 0, Math.Min(p.uii.Length, id.Length)) Then Return Nothing
            Return TagFile.ToHex(id, p.addr * 2, id.Length - p.addr * 2)
        End Function

    End Class

End Namespace
