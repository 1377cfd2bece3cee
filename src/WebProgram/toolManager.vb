Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Runtime.Serialization.Formatters.Binary
Imports TimeRadio
Imports TimeAndOpenBroweser
Namespace WebProgram
Class toolManager

#Region "SendMessageToMSN"
    'WM_COPYDATA = 0x4A
    Private Const WM_COPYDATA As UInt32 = 74
    ''' <summary>
    ''' Mirrors the Win32 copy-data record: dwData is a caller-chosen tag, cbData the payload size
    ''' in bytes and lpData the payload address. The fields must stay in this order because native
    ''' code reads the structure by address.
    ''' </summary>
    Public Structure COPYDATASTRUCT
        Dim dwData As IntPtr
        Dim cbData As Integer
        Dim lpData As IntPtr
    End Structure
    ''' <summary>
    ''' One shared record that SendMSNMessage fills and sends; each call overwrites whatever the
    ''' previous call left in it.
    ''' </summary>
    Public Shared data As COPYDATASTRUCT
    ''' <summary>
    ''' SendMessage does not return until the target window has handled the message, so the caller
    ''' can unpin its buffers as soon as the call returns.
    ''' </summary>
    Private Declare Function SendMessage Lib "User32.dll" Alias "SendMessageA" (ByVal Hwnd As IntPtr, ByVal wMsg As UInt32, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
    ''' <summary>
    ''' With a zero parent, this searches top-level windows by class name and returns a zero handle
    ''' when nothing matches.
    ''' </summary>
    Private Declare Function FindWindowEx Lib "User32.dll" Alias "FindWindowExA" (ByVal hwndParent As IntPtr, ByVal hwndChildAfter As IntPtr, <MarshalAs(UnmanagedType.LPStr)> ByVal lpszClass As String, <MarshalAs(UnmanagedType.LPStr)> ByVal lpszWindow As String) As IntPtr
#End Region


#Region "Variable Field"
    Private Shared instance As toolManager
    ''' <summary>
    ''' The object is created on first read. Because the constructor is private, this property is
    ''' the only way to get it, so every caller shares one set of station lists, registry handles
    ''' and hot keys.
    ''' </summary>
    Public Shared ReadOnly Property getInstance As toolManager
        Get
            If instance Is Nothing Then
                instance = New toolManager()
            End If
            Return instance
        End Get
    End Property
    Private artist As String
    Private title As String
    ''' <summary>
    ''' Holds the playing station's name. The search methods compare it with the parserInstance keys
    ''' and with the one station that has its own program page.
    ''' </summary>
    Private nowPlaying As String '是從哪個電台而來
    ''' <summary>
    ''' Shared store of manual stations. Every lookup in this class walks it by index from 0 to
    ''' Count-1 and matches on name.
    ''' </summary>
    Private Shared _manualRadioStr As manualStr
    ''' <summary>
    ''' Shared play log that setHistoryPlay caps at 100 entries.
    ''' </summary>
    Private Shared historyPlay As Queue
    ''' <summary>
    ''' Maps a station's display name to its stream address. Every add or remove in this class
    ''' updates it together with the main window's combo box.
    ''' </summary>
    Private radioList As Hashtable = New NoSortHashtable '儲存每個電台的web路徑(系統電台)
    ''' <summary>
    ''' A second name-to-address map, kept apart from _manualRadioStr. Its entries reach radioList
    ''' only through takeManualRadioToPlayList.
    ''' </summary>
    Private manualRadioList As Dictionary(Of String, String) = New Dictionary(Of String, String) '儲存每個電台的web路徑(手動電台)
    ''' <summary>
    ''' A station counts as updatable exactly when its name is a key here (see checkIsNeedUpdate).
    ''' initialHashTable registers five names.
    ''' </summary>
    Public parserInstance As Dictionary(Of String, WebParser.basicParser) = New Dictionary(Of String, WebParser.basicParser)
    ''' <summary>
    ''' Version tag of the last accepted station list, compared with the first downloaded word in
    ''' checkRadioVersion. Any other tag from the server counts as new.
    ''' </summary>
    Private _radioListVersion As String = "v0"

#End Region


    ''' <summary>
    ''' Creates the shared history queue and manual store, so these shared fields exist only after
    ''' getInstance has run at least once.
    ''' </summary>
    Private Sub New()
        historyPlay = New Queue()
        _manualRadioStr = New manualStr()
    End Sub


#Region "透過使用者呼叫第三方程式去查詢歌曲"
    Public Function getUrl(ByVal address As String) As String
        If String.IsNullOrEmpty(address) Then
            Return Nothing
        End If
        If address.Equals("about:blank") Then
            Return Nothing
        End If
        If Not (address.StartsWith("http://") OrElse address.StartsWith("https://")) Then
            address = "http://" & address
        End If
        Return address
    End Function
#End Region

#Region "regedit"
    ''' <summary>
    ''' Hive and TimeRadio subkey shared by the registry methods. ReadReg, ReadRegRBA, CreateReg and
    ''' HaveReg rely on initialReg having set them first.
    ''' </summary>
    Dim Key As Microsoft.Win32.RegistryKey
    Dim subKey As Microsoft.Win32.RegistryKey
    ''' <summary>
    ''' Opens the subkey read-only under the current user. subKey stays Nothing when the key does
    ''' not exist, which is what HaveReg reports and what makes CreateReg create the key.
    ''' </summary>
    Public Sub initialReg()
        Try
            Key = Microsoft.Win32.Registry.CurrentUser
            subKey = Key.OpenSubKey("SOFTWARE\TimeRadio")
        Catch
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Both handles are closed here, so reading through subKey afterwards needs initialReg again.
    ''' If the key does not exist, the Close call on subKey fails and the exception reaches the
    ''' caller.
    ''' </summary>
    Public Sub closeReg()
        Try
            Key = Microsoft.Win32.Registry.CurrentUser
            subKey = Key.OpenSubKey("SOFTWARE\TimeRadio")
            Key.Close()
            subKey.Close()
        Catch
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Deletes the TimeRadio key from the chosen hive. Every failure is swallowed, including a
    ''' missing key (which DeleteSubKey is told to throw on) and lack of rights on the machine hive.
    ''' </summary>
    Public Sub deleteReg(ByVal isCurrentUser As Boolean)
        Try
            If isCurrentUser Then
                Key = Microsoft.Win32.Registry.CurrentUser
            Else
                Key = Microsoft.Win32.Registry.LocalMachine
            End If
            subKey = Key.OpenSubKey("SOFTWARE\TimeRadio")
            Key.DeleteSubKey("SOFTWARE\TimeRadio", True)
            Key.Close()
            subKey.Close()
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' When the value is missing, GetValue returns Nothing, so ToString throws and the exception
    ''' passes to the caller.
    ''' </summary>
    Public Function ReadReg(ByVal name As String) As String
        Dim theReads As String = ""
        Try
            theReads = subKey.GetValue(name).ToString() '讀取字符鍵
            Return theReads
        Catch
            Throw
        End Try
    End Function
    ''' <summary>
    ''' DirectCast throws when the stored value is not a byte array; a missing value comes back as
    ''' Nothing.
    ''' </summary>
    Public Function ReadRegRBA(ByVal name As String) As Byte()
        Try
            Dim theReads As Byte() = DirectCast(subKey.GetValue(name), Byte()) '讀取二進制鍵
            Return theReads
        Catch
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Key must already be set, or this throws. The key is reopened writable because initialReg
    ''' opened it read-only, and afterwards subKey keeps the writable handle.
    ''' </summary>
    Public Sub CreateReg(ByVal index As String, ByVal vaule As Object)
        Try
            If subKey Is Nothing Then
                Key.CreateSubKey("SOFTWARE\TimeRadio")
            End If
            subKey = Key.OpenSubKey("SOFTWARE\TimeRadio", True)
            subKey.SetValue(index, vaule)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' True once initialReg or CreateReg has left an open handle in subKey.
    ''' </summary>
    Public Function HaveReg() As Boolean
        Try
            If subKey Is Nothing Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Both arguments are wrapped in quotes so paths with spaces stay single arguments. The call
    ''' blocks until regedit exits, and the process handle is disposed even if starting or waiting
    ''' fails.
    ''' </summary>
    Public Sub ExportKey(ByVal RegKey As String, ByVal SavePath As String)
        'eg. I:\Backup.REG
        '導出註冊表鍵值
        '注意權限問題，最好以管理員身份運行該程序，不然可能導致失敗
        Dim EPath As String = """" + SavePath + """"
        Dim REGpath As String = """" + RegKey + """"
        Dim p As Process = Nothing
        Try
            p = Process.Start("regedit.exe", "/e " & EPath & " " & REGpath)
            If (p IsNot Nothing) Then
                p.WaitForExit()
            End If
        Finally
            If (p IsNot Nothing) Then
                p.Dispose()
            End If
        End Try
    End Sub
    Public Sub ImportKey(ByVal name As String)
        '導入註冊表
        'eg. regedit.exe "I:\Backup.REG" 
        'eg. regedit.exe D:\test.reg
        If name IsNot Nothing Then
            ' ExecuteCmd types the command into cmd.exe, so a stray quote would break the quoting
            ' and a line break would end the command early. A Nothing name becomes an empty quoted
            ' path.
            name = name.Replace("""", "").Replace(vbCr, "").Replace(vbLf, "")
        End If
        Dim FilePath As String = """" + name + """"
        Dim IName As String
        IName = "regedit.exe " & FilePath
        ExecuteCmd(IName)
    End Sub
    Public Sub copyRegFromLocalMachineToCurrentUser() '從機碼欄 複製到 本機子鍵
        ' /f suppresses the overwrite prompt, so the hidden shell never waits for an answer.
        ExecuteCmd("REG COPY HKEY_LOCAL_MACHINE\SOFTWARE\TimeRadio HKEY_CURRENT_USER\SOFTWARE\TimeRadio /f")
    End Sub
#End Region
#Region "support for regedit"
    ''' <summary>
    ''' The command is fed through standard input, so it runs as if typed at the prompt. The method
    ''' blocks until the shell ends.
    ''' </summary>
    Private Sub ExecuteCmd(ByVal command As String)
        '注意權限問題，最好以管理員身份運行該程序，不然可能導致失敗
        Dim p As New Process
        ''設置啟動信息
        p.StartInfo.FileName = "cmd.exe"
        p.StartInfo.UseShellExecute = False     'False 不使用系統外殼程序啟動       
        p.StartInfo.RedirectStandardInput = True    '重定向輸入
        p.StartInfo.RedirectStandardOutput = True
        p.StartInfo.CreateNoWindow = True
        ''啟動進程
        p.Start()
        ''向CMD窗口發命令，有많'\r\n'則執行.   
        p.StandardInput.WriteLine(command)
        ' Without this line, cmd would keep reading input and WaitForExit would never return.
        p.StandardInput.WriteLine("exit")
        p.WaitForExit()
        p.Close()
    End Sub
#End Region


    ''' <summary>
    ''' Pushes every name currently in radioList into the main window's combo box.
    ''' </summary>
    Public Sub setComboxVaule()
        For Each str As String In radioList.Keys
            mainFrame.getInstance.setCombolBox(str)
        Next
    End Sub
#Region "設定與取得成員"

    Public Sub setNowPlayingRadio(ByVal s As String)
        nowPlaying = s
    End Sub
    Public Sub setArtist(ByVal s As String)
        artist = s
    End Sub
    Public Sub setTitle(ByVal s As String)
        title = s
    End Sub
    Public Function getArtist() As String
        Return artist
    End Function
    Public Function getTitle() As String
        Return title
    End Function
    Public Function getManualStr() As manualStr
        Return _manualRadioStr
    End Function
    ''' <summary>
    ''' A Nothing argument is ignored, so the shared store is never replaced by Nothing.
    ''' </summary>
    Public Sub setManualRadioStr(ByVal tmp As manualStr)
        If tmp Is Nothing Then
            Return
        End If
        _manualRadioStr = tmp
    End Sub
#End Region


#Region "radio list"

    ''' <summary>
    ''' Takes every manual station out of radioList and the combo box but leaves it in the manual
    ''' store, so addAllSelManualRadio can bring the selected ones back.
    ''' </summary>
    Public Sub delAllManualRadio()
        For index As Integer = 0 To _manualRadioStr.Count - 1 Step 1
            Dim tmp As manualRadio = _manualRadioStr.Retrieve(index)
            radioList.Remove(tmp.name) 'remove from Hashtable
            mainFrame.getInstance.delCombolBox(tmp.name) 'remove from delCombolBox
        Next index
    End Sub
    ''' <summary>
    ''' 在登入程式時，會自動將radio的設定值加入到Hashtable與CombolBox中，
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub addAllSelManualRadio()
        ' Only entries marked isSelect enter radioList and the combo box; unselected ones stay
        ' only in the store.
        For index As Integer = 0 To _manualRadioStr.Count - 1 Step 1
            Dim tmp As manualRadio = _manualRadioStr.Retrieve(index)
            If tmp.isSelect Then
                addNewRadioSite(tmp.name, tmp.url)
            End If
        Next index
    End Sub
    ''' <summary>
    ''' Adds to the manual store only; radioList and the combo box change later through
    ''' addAllSelManualRadio or addNewRadioSite. Returns False without change when the name already
    ''' exists.
    ''' </summary>
    Public Function addManualRadio(ByVal radioName As String, ByVal radioSite As String, ByVal isSelect As Boolean) As Boolean
        '先檢查一下有沒有已經加過了
        For index As Integer = 0 To _manualRadioStr.Count - 1 Step 1
            Dim tmp As manualRadio = _manualRadioStr.Retrieve(index)
            If tmp.name = radioName Then
                Return False '不用加入了
            End If
        Next index

        Dim add As New manualRadio
        add.name = radioName
        add.url = radioSite
        add.isSelect = isSelect
        getManualStr.Add(add)
        Return True
    End Function
    ''' <summary>
    ''' Removes the first station with this name from the store, radioList and the combo box. It
    ''' returns right after deleting, so the loop never continues over a changed store. Returns
    ''' False when no name matches.
    ''' </summary>
    Public Function delManualRadio(ByVal name As String) As Boolean
        For index As Integer = 0 To _manualRadioStr.Count - 1 Step 1
            Dim tmp As manualRadio = _manualRadioStr.Retrieve(index)
            If name = tmp.name Then
                getManualStr.Delete(index)
                radioList.Remove(tmp.name) 'remove from Hashtable
                mainFrame.getInstance.delCombolBox(tmp.name) 'remove from delCombolBox
                Return True
            End If
        Next index
        Return False
    End Function
    Public Function delManualRadio(ByVal index As Integer) As Boolean
        ' An index of -1 returns False at once. Otherwise the station leaves radioList and the
        ' combo box, but its entry stays in the manual store.
        If index = -1 Then
            Return False
        End If
        Dim tmp As manualRadio = _manualRadioStr.Retrieve(index)
        radioList.Remove(tmp.name) 'remove from Hashtable
        mainFrame.getInstance.delCombolBox(tmp.name) 'remove from delCombolBox
        Return True
    End Function

    ''' <summary>
    ''' check the server version to get recent RadioSite
    ''' </summary>
    ''' <param name="showMessage">only when user click this menu item <b>中文增加電台</b> ,to show Message</param>
    ''' <remarks></remarks>
    Public Sub getWebRadioSite(ByVal showMessage As Boolean)
        Dim words As String() = {}
        Dim radioMessage As String = ""
        Dim radioCount As Integer = 0

        ' checkRadioVersion fills words with the list version in words(0), followed by
        ' name/address pairs. It returns True both when the versions match and when the download
        ' fails, so an unreachable server looks like a current list.
        If (checkRadioVersion(words) = True) Then
            If showMessage Then
                MessageBox.Show("已經是最新的囉!!!", "第一名~第一名~第一名~", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Else
            ' Without showMessage the update is taken without asking, but the summary box is still
            ' shown.
            Dim result = DialogResult.Yes
            If showMessage Then
                result = MessageBox.Show("有新的電台，是否加入新電台?", "電台更新資訊", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            End If
            If result = DialogResult.Yes Then
                ' The version is recorded before adding, so the next check treats this list as
                ' current.
                radioListVersion = words(0)
                ' Walks the pairs from index 1. For "v3 A a B b", index 1 adds A with address a
                ' and index 3 adds B with address b. Names already in the store are skipped and
                ' not counted.
                For index As Integer = 1 To words.Length - 1 Step 2
                    If Not checkRadioIsExistInCheckBox(words(index)) Then
                        radioMessage += words(index) & vbLf
                        radioCount += 1
                        ' New stations go in unselected, so they reach only the manual store and
                        ' not radioList.
                        addManualRadio(words(index), words(index + 1), False)
                    End If
                Next
                MessageBox.Show("增加了" & radioCount.ToString & "個新電台:" & vbLf & vbLf & radioMessage, "電台更新資訊")
            End If
        End If

    End Sub

    Public Property radioListVersion() As String
        Get
            Return _radioListVersion
        End Get
        Set(ByVal value As String)
            _radioListVersion = value
        End Set
    End Property

    Public Sub addManualRadioList(ByVal name As String, ByVal site As String)
        ' Dictionary.Add throws when the name is already present.
        manualRadioList.Add(name, site)
    End Sub
    Public Sub takeManualRadioToPlayList()
        ' Copies each entry into radioList and the combo box and leaves this map unchanged.
        For Each kvp As KeyValuePair(Of String, String) In manualRadioList
            addNewRadioSite(kvp.Key, kvp.Value)
        Next
    End Sub
    Public Function getManualRadioList() As Dictionary(Of String, String)
        Return manualRadioList
    End Function
    Public Sub setManualRadioList(ByVal temp As Dictionary(Of String, String))
        ' Keeps the caller's map by reference, so later changes to temp show up here.
        manualRadioList = temp
    End Sub
    ''' <summary>
    ''' Fills radioList with the built-in stations and registers parsers for the five updatable
    ''' names. Those parser keys must match the radioList keys exactly, because searches compare
    ''' names as plain strings. Each call adds the same keys again.
    ''' </summary>
    Public Sub initialHashTable()
        radioList.Add("(可更新)KISSRADIO", "mms://bcr.media.hinet.net/RA000042") '更新資訊
        radioList.Add("(可更新)ICRT", "mms://bcr.media.hinet.net/RA000038") '更新資訊
        radioList.Add("(可更新)台北愛樂", "mms://bcr.media.hinet.net/RA000018") '更新資訊
        radioList.Add("(可更新)網路銀河電台", "mms://media.iwant-in.net/pop") '更新資訊
        radioList.Add("(可更新)TSFJazz", "http://broadcast.infomaniak.net:80/tsfjazz-high.mp3") '更新資訊
        radioList.Add("PTTRadio", "http://cast.ptt.cc:8000/yes")
        radioList.Add("飛碟聯播網", "mms://bcr.media.hinet.net/RA000072")
        radioList.Add("台北之音HitFM聯播網-台北", "mms://bcr.media.hinet.net/RA000036")
        radioList.Add("台北之音HitFM聯播網-台中", "mms://bcr.media.hinet.net/RA000035")
        radioList.Add("台北之音HitFM聯播網-高雄", "mms://bcr.media.hinet.net/RA000034")
        radioList.Add("中廣音樂網", "mms://bcr.media.hinet.net/RA000007")
        radioList.Add("中廣流行網", "mms://bcr.media.hinet.net/RA000009")
        radioList.Add("中廣新聞網", "mms://bcr.media.hinet.net/RA000008")
        radioList.Add("中廣寶島聯播網", "mms://bcr.media.hinet.net/RA000005")
        radioList.Add("好事989-台北", "mms://bcr.media.hinet.net/RA000013")
        radioList.Add("好事903-台中", "mms://bcr.media.hinet.net/RA000010")
        radioList.Add("好事935-花蓮", "mms://bcr.media.hinet.net/RA000011")
        radioList.Add("KISSRADIO-南投廣播", "mms://bcr.media.hinet.net/RA000043")
        radioList.Add("KISSRADIO-大苗栗廣播", "mms://bcr.media.hinet.net/RA000041")
        radioList.Add("好家庭古典音樂台", "mms://media.family977.com.tw/live")
        radioList.Add("奇美古典音樂台", "mms://bcr.media.hinet.net/RA000014")
        radioList.Add("蘋果線上", "mms://bcr.media.hinet.net/RA000001")

        radioList.Add("全球廣播", " mms://bcr.media.hinet.net/RA000068")
        radioList.Add("全國廣播音樂網", " mms://bcr.media.hinet.net/RA000047")
        radioList.Add("高雄港都983", "mms://bcr.media.hinet.net/RA000012")
        radioList.Add("Flyradio飛揚調頻", "mms://bcr.media.hinet.net/RA000019")
        radioList.Add("POPRadio-917台北流行音樂電台", "mms://bcr.media.hinet.net/RA000080")
        radioList.Add("環宇廣播", "mms://bcr.media.hinet.net/RA000020")
        radioList.Add("大千電台", "mms://bcr.media.hinet.net/RA000067")
        radioList.Add("亞洲電台", "mms://bcr.media.hinet.net/RA000003")
        radioList.Add("new98", "mms://bcr.media.hinet.net/RA000073")

        radioList.Add("Cherie FM", "mms://vipnrj.yacast.net/encodercheriefm")
        radioList.Add("92.9au", "http://resources.929.com.au/listenfeed/929.asx")
        radioList.Add("Idobi Radio", "http://www.idobi.com/radio/iradio.rm")

        radioList.Add("BBCRadio1", "mms://wm-live.bbc.net.uk/wms/bbc_ami/radio1/radio1_bb_live_int_ep1_sl0")
        radioList.Add("BBCRadio1xtra", "mms://wm-live.bbc.net.uk/wms/bbc_ami/1xtra/1xtra_bb_live_int_ep1_sl0")
        radioList.Add("BBCRadio2", "mms://wm-live.bbc.net.uk/wms/bbc_ami/radio2/radio2_bb_live_int_ep1_sl0")
        radioList.Add("BBCRadio3", "mms://wm-live.bbc.net.uk/wms/bbc_ami/radio3/radio3_bb_live_int_ep1_sl0")
        radioList.Add("BBCRadio4", "mms://wm-live.bbc.net.uk/wms/bbc_ami/radio4/radio4_bb_live_int_ep1_sl0")
        radioList.Add("BBCRadio4LongWaveLW", " http://bbc.co.uk/radio/listen/live/r4lw.asx")
        radioList.Add("BBCRadio5Live", " http://bbc.co.uk/radio/listen/live/r5l.asx")
        radioList.Add("BBCRadio5SportsExtra", " http://bbc.co.uk/radio/listen/live/r5lsp.asx")
        radioList.Add("BBCRadio6", " http://bbc.co.uk/radio/listen/live/r6.asx")
        radioList.Add("BBCRadio7", " http://bbc.co.uk/radio/listen/live/r7.asx")
        radioList.Add("BBCAsian-Network", "http://bbc.co.uk/radio/listen/live/ran.asx")

        '-------------------------------------
        parserInstance("(可更新)KISSRADIO") = New WebParser.kissRadioParser
        parserInstance("(可更新)ICRT") = New WebParser.ICRTparser
        parserInstance("(可更新)台北愛樂") = New WebParser.e_classicaParser
        parserInstance("(可更新)網路銀河電台") = New WebParser.iwantRadioParser
        parserInstance("(可更新)TSFJazz") = New WebParser.tsfJazzParser
        '-------------------------------------
    End Sub
    Public Function getRadioList() As Hashtable
        Return radioList
    End Function
    Public Function checkRadioIsExistInCombobox(ByVal radioName As String) As Boolean
        ' Returns True when the name is not yet a key in radioList.
        Return Not radioList.ContainsKey(radioName)
    End Function
    Public Function checkRadioIsExistInCheckBox(ByVal radioName As String) As Boolean
        ' Returns True when the manual store already holds a station with this exact name.
        For index As Integer = 0 To getManualStr().Count - 1 Step 1
            Dim temp As manualRadio = getManualStr().Retrieve(index)
            If temp.name = radioName Then
                Return True
            End If
        Next index
        Return False
    End Function
    ''' <summary>
    ''' 將電台更新至Hashtable與comboxList中
    ''' 這個時候的電台還不能執行
    ''' </summary>
    ''' <param name="radioName"></param>
    ''' <param name="radioMMS"></param>
    ''' <remarks></remarks>
    Public Sub addNewRadioSite(ByVal radioName As String, ByVal radioMMS As String)
        ' Adds to radioList before the combo box, keeping the two in step.
        radioList.Add(radioName, radioMMS)
        mainFrame.getInstance.setCombolBox(radioName)
    End Sub

#End Region

#Region "Build In Applaction and Website"
    Public Sub gotoEClassRadio()
        Dim url As String = "http://www.e-classical.com.tw/prtasp/prtcalander/ProgSongList2.asp"
        Try
            ' Opens the address through the shell's default handler. If that throws, it starts
            ' IExplore.exe with the address as argument, the same pattern the other visit methods
            ' use.
            Process.Start(url) 'IE6 not work
        Catch
            Process.Start("IExplore.exe", url)
        End Try
    End Sub
    Public Sub visitPayPalPage()
        Dim url As String = "https://www.paypal.com/cgi-bin/webscr?cmd=_donations&business=donate%40timeradio.example&item_name=贊助TimeRadio! 謝謝您&currency_code=USD&returnURL=http://timeradio.example/thanks.htm"
        Try
            Process.Start(url)
        Catch
            Process.Start("IExplore.exe", url)
        End Try
    End Sub
    Public Sub visitFBFansClub()
        Dim url As String = "http://timeradio.example/fans"
        Try
            Process.Start(url)
        Catch
            Process.Start("IExplore.exe", url)
        End Try
    End Sub

    Public Sub visitWebSite()
        Dim url As String = "http://timeradio.example/?page_id=143"
        Try
            Process.Start(url)
        Catch
            Process.Start("IExplore.exe", url)
        End Try
    End Sub
    ''' <summary>
    ''' 開啟Google搜尋,進行歌曲名搜尋
    ''' </summary>
    ''' <param name="s">theRadioIsPlaying[0]為歌手名，[1]為歌曲名</param>
    ''' <remarks></remarks>
    Public Sub searchNowPlaying(ByVal s As String())
        ' The station with its own program page always gets that page, even when no song is known.
        If nowPlaying = "(可更新)台北愛樂" Then gotoEClassRadio() : Return
        ' A search needs s(0) or s(1) to be non-empty and a playing station with a registered
        ' parser; otherwise the not-received message appears. s must have at least two elements.
        If s(0) <> "" OrElse s(1) <> "" Then
            If checkIsNeedUpdate(nowPlaying) Then
                Dim url As String = "http://www.google.com.tw/search?hl=zh-TW&q=" + s(0) + "+" + s(1) + "&meta=&aq=f&oq="
                Try
                    Process.Start(url)
                Catch
                    Process.Start("IExplore.exe", url)
                End Try
                Return
            End If
        End If
        MessageBox.Show("尚未接收到歌曲清單，或者此電台不支援更新歌名之功能!")
    End Sub

    ''' <summary>開啟 Lyrics.OIKTV.net(必須開啟一個browser才能辦到) 搜尋, @此程式只能用於開啟IE</summary>
    ''' <param name="s">theRadioIsPlaying[0]為歌手名，[1]為歌曲名</param>
    ''' <remarks>以OIKTV.net提供的query方法進行查詢</remarks>
    ''' <seealso cref="lyrics.OIKTV.net">network</seealso>
    Public Sub searchNowPlayingLyrics(ByVal s As String())
        If s(0) <> "" OrElse s(1) <> "" Then
            If checkIsNeedUpdate(nowPlaying) Then
                Dim url As String = "http://lyrics.oiktv.com/search.php?sn=" + s(1) + "&an=&ln=" + s(0) + "&lrc=&sx="
                ' The fetch runs on this thread before the browser opens, so the user may first
                ' wait for its 10-second timeout.
                parserLyricsInOIKTV(url)
                Try
                    Process.Start(url)
                Catch
                    Process.Start("IExplore.exe", url)
                End Try
                Return
            End If
        End If
        MessageBox.Show("尚未接收到歌曲清單，或者此電台不支援更新歌名之功能!")
    End Sub

    Public Function parserLyricsInOIKTV(ByVal s As String) As String
        Dim showData As Boolean = True
        Dim resultHtml As String = ""
        Dim resultString As String = ""
        ' Any network or decoding failure is caught and only turns showData off.
        Try
            Dim request As Net.HttpWebRequest = Net.WebRequest.Create(s)
            request.Timeout = 10000
            Dim response As Net.HttpWebResponse = request.GetResponse
            Dim myStream As Stream = response.GetResponseStream
            ' The page is decoded as Big5.
            Dim encoding As System.Text.Encoding = System.Text.Encoding.GetEncoding("big5") '很重要也
            Dim sr As StreamReader = New StreamReader(myStream, encoding)
            resultHtml = sr.ReadToEnd
            response.Close()
            sr.Close()
        Catch
            showData = False
        End Try

        If showData AndAlso resultHtml.Contains("<dt>歌名：<a href=") Then
            Try
                Dim arr As String = resultHtml.Substring(resultHtml.IndexOf("<dt>歌名：<a href="))
                Dim tspt(0) As String
                tspt(0) = "class="
                arr.Split(tspt, StringSplitOptions.RemoveEmptyEntries)
            Catch
            End Try
        End If
        Return resultString
    End Function
#End Region

#Region "historyPlay"
    ''' <summary>
    ''' The queue yields entries oldest first. Each gets CRLF, and the list is reversed before
    ''' joining, so A, B, C come out as C, B, A.
    ''' </summary>
    Public Function getHistoryPlay() As String
        Dim str As String = ""
        Dim x As List(Of String) = New List(Of String)
        For Each value As String In historyPlay
            x.Add(value + vbCrLf)
        Next
        x.Reverse()
        For Each value As String In x
            str += value
        Next
        Return str
    End Function
    Public Sub setHistoryPlay(ByVal s As String)
        Dim now As DateTime = DateTime.Now
        ' Embedded null characters are removed and the local long time is put in front. Past 100
        ' entries the oldest is dropped first, so the 101st call removes the first entry.
        If s.Contains(vbNullChar) Then
            s = s.Replace(vbNullChar, "")
        End If
        s = now.ToLongTimeString + " " + s
        If historyPlay.Count >= 100 Then
            historyPlay.Dequeue()
        End If
        historyPlay.Enqueue(s)
    End Sub
#End Region

    Public Function getRandomColor() As Color
        Dim randomNumber As Random = New Random()
        ' Random.Next excludes its upper bound, so each channel is 0 to 254. The three-argument
        ' FromArgb makes the color fully opaque.
        Return Color.FromArgb(randomNumber.Next(0, 255), _
              randomNumber.Next(0, 255), _
              randomNumber.Next(0, 255))
    End Function

    Public Function checkIsNeedUpdate(ByVal s As String) As Boolean
        ' True exactly when s is a key in parserInstance, found by a linear scan.
        For Each kvp As KeyValuePair(Of String, WebParser.basicParser) In parserInstance
            If kvp.Key = s Then
                Return True
            End If
        Next
        Return False
    End Function

    Public Function checkRadioVersion(ByRef words As String()) As Boolean
        Dim showData As Boolean = True
        Dim uri As String = "http://timeradio.example/TimeRadioCheck/radioVersion.txt"
        Dim resultHtml As String = ""
        Try
            ' Uses a 5-second timeout. Failure leaves words untouched and falls through to return
            ' True.
            Dim request As Net.HttpWebRequest = Net.WebRequest.Create(uri)
            request.Timeout = 5000
            Dim response As Net.HttpWebResponse = request.GetResponse
            Dim myStream As Stream = response.GetResponseStream
            Dim encoding As System.Text.Encoding = System.Text.Encoding.GetEncoding("big5")
            Dim sr As StreamReader = New StreamReader(myStream, encoding)
            resultHtml = sr.ReadToEnd
            response.Close()
            sr.Close()
        Catch
            showData = False
        End Try
        If showData Then
            Dim splitWords As String() = New String(2) {" ", vbLf, vbCr}
            ' Splitting on spaces, LF and CR with empty entries removed means station names and
            ' addresses cannot contain spaces. False is returned only when words(0) differs from
            ' _radioListVersion.
            words = resultHtml.Split(splitWords, StringSplitOptions.RemoveEmptyEntries)
            If _radioListVersion <> words(0) Then
                Return False
            End If
        End If
        Return True
    End Function
    ''' <summary>
    ''' 取得線上的TimeRadio版本資訊
    ''' </summary>
    ''' <param name="version">現在這隻程式的版本</param>
    ''' <remarks></remarks>
    Public Function checkNewVersion(ByVal version As String) As Boolean
        Dim showData As Boolean = True
        Dim uri As String = "http://timeradio.example/TimeRadioCheck/version.txt"
        Dim resultHtml As String = ""
        ' Unlike checkRadioVersion, a failed download is rethrown to the caller.
        Try
            Dim request As Net.HttpWebRequest = Net.WebRequest.Create(uri)
            request.Timeout = 5000
            Dim response As Net.HttpWebResponse = request.GetResponse
            Dim myStream As Stream = response.GetResponseStream
            Dim encoding As System.Text.Encoding = System.Text.Encoding.GetEncoding("big5")
            Dim sr As StreamReader = New StreamReader(myStream, encoding)
            resultHtml = sr.ReadToEnd
            response.Close()
            sr.Close()
        Catch ex As Exception
            showData = False
            Throw ex
        End Try
        If showData Then
            Dim p As Char() = New Char(2) {ControlChars.Tab, ControlChars.Lf, ControlChars.Cr}
            ' Empty entries are kept, so words(0) is the first line up to any tab, compared with
            ' the running version.
            Dim words As String() = resultHtml.Split(p)
            If version <> words(0) Then '找到新版本
                ' The whole word array is passed on, and the update form is built on the UI
                ' thread.
                callCreateUpdateForm(words)
                Return False
            End If
        End If
        Return True
    End Function
    Private Delegate Sub refreshCallBack(ByVal text As String())
    Protected Sub callCreateUpdateForm(ByVal text As String())
        ' From a worker thread, the method re-invokes itself on the UI thread with the same array
        ' and waits for it to finish; on the UI thread it builds the form directly.
        If mainFrame.getInstance.isInvokeRequired Then
            Dim MyDelegate As New refreshCallBack(AddressOf callCreateUpdateForm)
            mainFrame.getInstance.Invoke(MyDelegate, New Object() {text})
        Else
            mainFrame.getInstance.createUpdateNewVersionForm(text)
        End If
    End Sub

    ''' <summary>
    ''' The object stays pinned until the caller frees GC, after the pointer has been used.
    ''' </summary>
    Public Shared Function VarPtr(ByVal e As Object, ByRef GC As GCHandle) As IntPtr
        ' Pinning stops the collector from moving the object while native code holds its address.
        ' A structure passed as Object is boxed, so the address points at that boxed copy.
        GC = GCHandle.Alloc(e, GCHandleType.Pinned)
        Dim GCp As IntPtr = GC.AddrOfPinnedObject
        Return GCp
    End Function

#Region "send message to MSN Messager"
    Public Sub SendMSNMessage(ByVal enable As Boolean, ByVal category As String, ByVal message As String)
        '利用這個方法吧,有Clear或No Active 可以清除資料
        '需同時設定Clear & Write 才能顯示資料

        'Format1 = {0}\0Artist\0enableStatus\0actualString\0\0\0\0\0
        'Format2 = \0Music\0MessageToPlay\0enableStatus\0{0}\0\0\0\0\0
        'type
        'Write(由Enable狀態決定是使用者是否有在使用MSN的帳號)
        'No Active
        'Clear
        'artist
        '歌手
        'title
        '歌名
        'enableStatus
        '0 : False
        '1 : True
        'actualString 說明

        '正在聽
        Dim MSNStr As String = "\0" & category & "\0" & If(enable, "1", "0") & "\0{0}\0" & message & "\0\0\0\0" & vbNullChar


        ' When no window has this class name, nothing is sent.
        Dim handle As IntPtr = FindWindowEx(IntPtr.Zero, IntPtr.Zero, "MsnMsgrUIManager", Nothing)
        If handle.ToInt32 <= 0 Then
            Exit Sub
        End If

        ' Both pins last through SendMessage, which returns only after the target has copied the
        ' data. cbData counts two bytes per character because .NET strings are UTF-16. VB literals
        ' keep \0 as the two characters backslash and zero; only the final vbNullChar is a real
        ' null character.
        Dim strPin As GCHandle, dataPin As GCHandle
        data.dwData = New IntPtr(1351) '0x547
        data.lpData = VarPtr(MSNStr, strPin) '資料須先轉成WS 且使用CStr就不需再乘以2了，因為VB會插入0x00這個字元數據
        data.cbData = MSNStr.Length * 2
        If handle.ToInt32 > 0 Then
            ' Boxing happens here, after dwData, lpData and cbData are set, so the pinned copy
            ' carries them.
            SendMessage(handle, WM_COPYDATA, IntPtr.Zero, VarPtr(data, dataPin))
            dataPin.Free()
        End If
        strPin.Free()
    End Sub
#End Region


#Region "Hot Key Setting"

    ''' <summary>
    ''' The byte converters write every field at a fixed offset themselves, so the stored format
    ''' does not depend on this runtime layout.
    ''' </summary>
    <Runtime.InteropServices.StructLayout(Runtime.InteropServices.LayoutKind.Sequential, Pack:=1)> _
    Public Structure hotKeyStruct
        Dim key As Keys
        Dim Ctrl As Boolean
        Dim Alt As Boolean
    End Structure
    ''' <summary>
    ''' Live bindings, one per action; the defaults and the byte converters work on these fields.
    ''' </summary>
    Public actionVolDown As hotKeyStruct = New hotKeyStruct
    Public actionVolUp As hotKeyStruct = New hotKeyStruct
    Public actionPlay As hotKeyStruct = New hotKeyStruct
    Public actionPause As hotKeyStruct = New hotKeyStruct
    Public actionShowTip As hotKeyStruct = New hotKeyStruct
    Public actionMinMax As hotKeyStruct = New hotKeyStruct

    ''' <summary>
    ''' Defaults are Ctrl with F7 to F12, without Alt, for volume down, volume up, play, pause, tip
    ''' and minimize/maximize.
    ''' </summary>
    Public Sub initialDefaultHotKeyStruct()
        actionVolDown.key = Keys.F7
        actionVolDown.Ctrl = True
        actionVolDown.Alt = False

        actionVolUp.key = Keys.F8
        actionVolUp.Ctrl = True
        actionVolUp.Alt = False

        actionPlay.key = Keys.F9
        actionPlay.Ctrl = True
        actionPlay.Alt = False

        actionPause.key = Keys.F10
        actionPause.Ctrl = True
        actionPause.Alt = False

        actionShowTip.key = Keys.F11
        actionShowTip.Ctrl = True
        actionShowTip.Alt = False

        actionMinMax.key = Keys.F12
        actionMinMax.Ctrl = True
        actionMinMax.Alt = False

    End Sub
#End Region

#Region "SerializeBinary"
    ''' <summary>
    ''' GetBuffer returns the stream's internal array, which may have zero bytes after the data. The
    ''' formatter stops reading at the end of the serialized graph.
    ''' </summary>
    Public Function SerializeBinary(ByVal request As Object) As Byte()
        Dim binaryFormatter As BinaryFormatter = New BinaryFormatter()
        Dim memoryStream As MemoryStream = New MemoryStream()
        binaryFormatter.Serialize(memoryStream, request)
        Return memoryStream.GetBuffer()
    End Function

    ''' <summary>
    ''' Reads one object graph from the start of buf; the caller casts the result.
    ''' </summary>
    Public Function DeserializeBinary(ByVal buf As Byte()) As Object
        Dim ms As MemoryStream = New MemoryStream(buf)
        ms.Position = 0
        Dim fmt As BinaryFormatter = New BinaryFormatter()
        Dim result As Object = fmt.Deserialize(ms)
        ms.Close()
        Return result
    End Function
#End Region

#Region "struct <-> &H "
    'key (4 bytes) + Ctrl (1 byte) + Alt (1 byte), Pack:=1
    Private Const hotKeyStructSize As Integer = 6

    ''' <summary>
    ''' Bytes 0-3 hold the key code in the machine's byte order, byte 4 Ctrl and byte 5 Alt, with 1
    ''' for True. Ctrl+F7 (F7 = 118) gives 118, 0, 0, 0, 1, 0 on little-endian.
    ''' </summary>
    Public Function StructToBytes(ByVal s As hotKeyStruct) As Byte()
        Dim arr As Byte() = New Byte(hotKeyStructSize - 1) {}
        BitConverter.GetBytes(CInt(s.key)).CopyTo(arr, 0)
        arr(4) = If(s.Ctrl, CByte(1), CByte(0))
        arr(5) = If(s.Alt, CByte(1), CByte(0))
        Return arr
    End Function

    Public Function BytesToStruct(ByVal arr As Byte()) As hotKeyStruct
        ' Fewer than six bytes throw, extra bytes are ignored, and any nonzero flag byte means
        ' True.
        If arr.Length < hotKeyStructSize Then
            Throw New ArgumentException()
        End If

        Dim s As hotKeyStruct

        s.key = CType(BitConverter.ToInt32(arr, 0), Keys)
        s.Ctrl = arr(4) <> 0
        s.Alt = arr(5) <> 0

        Return s
    End Function

    Public Function StructToBytes(ByVal s As hotKeyStruct(), ByVal tSize As Integer) As Byte()
        ' Record i starts at offset i*6, so six hot keys take 36 bytes and the last starts at 30.
        ' tSize must not exceed s.Length.
        Dim arr As Byte() = New Byte(hotKeyStructSize * tSize - 1) {}
        For index As Integer = 0 To tSize - 1 Step 1
            Dim offset As Integer = index * hotKeyStructSize
            BitConverter.GetBytes(CInt(s(index).key)).CopyTo(arr, offset)
            arr(offset + 4) = If(s(index).Ctrl, CByte(1), CByte(0))
            arr(offset + 5) = If(s(index).Alt, CByte(1), CByte(0))
        Next
        Return arr
    End Function

    Public Function BytesToStruct(ByVal arr As Byte(), ByVal tSize As Integer) As hotKeyStruct()
        ' Needs at least tSize*6 bytes, then decodes each record by the single-record rules.
        If arr.Length < hotKeyStructSize * tSize Then
            Throw New ArgumentException()
        End If
        Dim s As hotKeyStruct() = New hotKeyStruct(tSize - 1) {}
        For index As Integer = 0 To tSize - 1 Step 1
            Dim offset As Integer = index * hotKeyStructSize
            s(index).key = CType(BitConverter.ToInt32(arr, offset), Keys)
            s(index).Ctrl = arr(offset + 4) <> 0
            s(index).Alt = arr(offset + 5) <> 0
        Next
        Return s
    End Function
#End Region

#Region "DeleteSelf"
    Public Sub DeleteSelf()
        Dim ThisPath As String = Application.ExecutablePath
        ' The batch retries deleting the executable until it is gone, then deletes itself through
        ' %0. The loop ends only after this process exits and releases the file.
        Dim str As String = "@echo off" + Environment.NewLine + ":dele" + Environment.NewLine + "del """ + ThisPath + """" +
                            Environment.NewLine + "if Exist """ + ThisPath + """ GOTO dele" + Environment.NewLine + "del %0"
        Dim Bat As String = Path.GetRandomFileName + ".bat"
        ' With TMP unset, the empty string makes the path relative to the current directory.
        Dim BatPath As String = Path.Combine(If(Environment.GetEnvironmentVariable("TMP"), ""), Bat)
        Dim Info As New StreamWriter(BatPath)
        Info.Write(str)
        Info.Close()
        Dim Pass As New Process
        Pass.StartInfo.FileName = BatPath
        Pass.StartInfo.CreateNoWindow = True
        Pass.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
        ' Runs the .bat through its shell association and does not wait for it.
        Pass.StartInfo.UseShellExecute = True
        Pass.Start()
        Pass.PriorityClass = ProcessPriorityClass.Normal
    End Sub
#End Region


#Region "檢查是否應該自動執行"
    Public Sub SetAutoRun(ByVal isAutoRun As Boolean)
        ' The Run value is named after the executable's file name and holds its full path; the Run
        ' key is created if absent. Every failure is swallowed, and the handle is closed in every
        ' case.
        Dim AppPath As String = Application.ExecutablePath
        Dim rk As Microsoft.Win32.RegistryKey = Nothing
        Try
            If Not IO.File.Exists(AppPath) Then
                Throw New Exception("The path is not found!")
            End If
            Dim name As String = AppPath.Substring(AppPath.LastIndexOf("\") + 1)
            rk = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", True)
            '看看有沒有應用程式專屬的執行區
            If rk Is Nothing Then
                'create (open) it
                rk = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run")
            End If
            If isAutoRun Then
                rk.SetValue(name, AppPath)
            Else
                ' With False, removing a value that does not exist does not throw.
                rk.DeleteValue(name, False)
            End If
        Catch
        Finally
            If rk IsNot Nothing Then
                rk.Close()
            End If
        End Try
    End Sub
#End Region
End Class
End Namespace
