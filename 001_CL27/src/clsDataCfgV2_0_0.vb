' Holds one device configuration in memory and converts it among three forms: the properties the
' form edits, an indented XML file, and a fixed-layout binary image for the module. SaveFileCfg
' and OpenFileCfg write and read the XML through the shared writer xtw1 and document xmlDoc, with
' helpers that write one element or follow a path of element names. SaveHexFile and ReadHexFile
' write and read the image through one reused 128-byte buffer at fixed offsets, so both must
' change together. Several properties translate between the form's Display or Direct view and the
' module's Device or Module_ encoding. Channel types must be set before the upload flags that
' depend on them, and the record interval before the averaging value divided into it. Setters that
' refuse a value show a message box and keep the old value instead of throwing.
Option Explicit On
Imports System.IO
Imports CL27.clsAlarm.enmHysMode
Imports System.Globalization

Public Class clsDataCfgV2_0_0
    ''' <summary>
    ''' Fixed en-US culture for every time written as HH:mm:ss and parsed back by StrTimeToDate, so
    ''' the XML text does not follow the machine's regional settings.
    ''' </summary>
    Private ReadOnly f_Cul As CultureInfo
    Public Shared ReadOnly s_MinDate As Date = #1/1/1753#

#Region "Declare variables"
    ''' <summary>
    ''' Writer used only inside SaveFileCfg. AddXmlNode writes through it, so AddXmlNode can only
    ''' run while SaveFileCfg holds the writer open.
    ''' </summary>
    Dim xtw1 As Xml.XmlTextWriter
    ''' <summary>
    ''' Document that LoadFileXML fills and that IsAvaliableTag and ReadTag query. Each load
    ''' replaces whatever the previous file put in it.
    ''' </summary>
    Dim xmlDoc As Xml.XmlDocument
    ''' <summary>
    ''' Model text shared by every instance. SaveFileCfg writes it into HeaderFile/Model, and
    ''' OpenFileCfg refuses any file whose Model element holds different text.
    ''' </summary>
    Shared s_Model As String = "CL27"

    Public Shared ReadOnly UsbKey As String = "YOUR_USB_KEY"

#End Region

#Region "Declare variable -- Properties"
    'Host_And_Input_Type
    'GPRS_Device
    '===========================================================================
    Private m_HostName As String
    Private m_dialNumber As String
    '===========================================================================
    'Database
    '===========================================================================
    Private m_Path As String
    'Network_access
    '===========================================================================
    Private m_LocalHost As String
    ''' <summary>
    ''' Each address is four bytes in dotted order. The constructor starts every address at all
    ''' zeros, and the *IPBytArr setters accept only arrays of length 4.
    ''' </summary>
    Private m_RemoteIP() As Byte
    Private m_LocalIP() As Byte
    Private m_GatewayIP() As Byte
    Private m_SubnetIP() As Byte
    Private m_PriDnsIP() As Byte
    Private m_SecDnsIP() As Byte
    ''' <summary>
    ''' Defaults to 59999 in the constructor. SaveHexFile copies this one value into all four port
    ''' slots of the server block.
    ''' </summary>
    Private m_RemotePort As UShort
    '===========================================================================
    'Upload
    Private m_UploadMode As enmUploadMode
    '===========================================================================
    Private m_ConnectType As enmConnectType
    ''' <summary>
    ''' Seven record windows keyed by BaseName. SaveHexFile reads them by position 1 to 7 and packs
    ''' their Enable flags into bits 0 to 6 of one byte.
    ''' </summary>
    Private m_RecLists As Collection
    Private m_ModuleName As String
    Private m_Version As String
    Private m_SerialNumber As String
    ''' <summary>
    ''' Seven upload day lists. The image stores them Sunday first, which means DayLists(7) comes
    ''' before DayLists(1) to (6).
    ''' </summary>
    Private m_DayLists As Collection
    Private m_DeviceName As String
    Private m_GroupName As String
    Private m_GroupKey As String
    Private m_TableName As String
    Private m_Relay1On As String
    Private m_Relay1Off As String
    Private m_Relay2On As String
    Private m_Relay2Off As String
    Private m_Monitor As String
    Private m_Upload As String
    Private m_SMSPassword As String
    ''' <summary>
    ''' Always 0 or 1, because the AutoName setter turns any non-zero byte into 1.
    ''' </summary>
    Private m_AutoName As Byte
    ''' <summary>
    ''' Eight single-byte values written side by side at offset 96 of the path block of the image,
    ''' TagNumber1 first.
    ''' </summary>
    Private m_TagNumber1 As Byte
    Private m_TagNumber2 As Byte
    Private m_TagNumber3 As Byte
    Private m_TagNumber4 As Byte
    Private m_TagNumber5 As Byte
    Private m_TagNumber6 As Byte
    Private m_TagNumber7 As Byte
    Private m_TagNumber8 As Byte
    ''' <summary>
    ''' Caption of every range-error message box. The constructor sets it once from the main form's
    ''' program name.
    ''' </summary>
    Protected strErrTitle As String
    ''' <summary>
    ''' Record interval in seconds, 60 by default. RecordInv(Device) reads and writes it unchanged,
    ''' and RecordInv(Display) maps it to and from an enmRecordInv index.
    ''' </summary>
    Private m_RecordInv As UInteger
    ''' <summary>
    ''' Averaging count as the form shows it. The module's value is m_RecordInv divided by this
    ''' count; see AvrgMeasure.
    ''' </summary>
    Private m_AvrgMeasure As UInteger
    Private m_MaxUpload As UInteger
    Private m_UploadInv As UInteger

    'TeachMinIn & TeachMaxIn
    'Only this 2 Teach point enable to teach by request from customer.
    '===========================================================================
    Private m_TeachMaxIn As enmTeachChannel
    Private m_TeachMinIn As enmTeachChannel
    ''' <summary>
    ''' Four Ai channels in a 1-based Collection keyed by each channel's BaseName. The Integer
    ''' overload of Ais reads them by position, and every image loop walks them in that order.
    ''' </summary>
    Private m_Ais As Collection
    Private m_Dis As Collection
    Private m_RTC As Date
    ''' <summary>
    ''' Record indexes stored only in the RecordIndexer element of the XML. The binary image carries
    ''' neither of them.
    ''' </summary>
    Private m_RearRecInx As UInteger
    Private m_FrontRecInx As UInteger
    Private m_RecMode As enmRecMode
    Private m_AppointLists As Collection
    ''' <summary>
    ''' Seven day flags. Index 0 is the Sunday element of the XML and bit 0 of the appointment day
    ''' byte in the image; index 6 is Saturday and bit 6.
    ''' </summary>
    Private m_AppointDays() As Boolean
    Private m_ContinuousTime As Date
    ''' <summary>
    ''' Calibration values written as eight four-byte fields at offset 1024 of the image: the four
    ''' zero values first, then the four span values.
    ''' </summary>
    Private m_Zero100mV As Single
    Private m_Zero500mV As Single
    Private m_Zero1Volt As Single
    Private m_Zero2Volt As Single
    Private m_Span100mV As Single
    Private m_Span500mV As Single
    Private m_Span1Volt As Single
    Private m_Span2Volt As Single
    ''' <summary>
    ''' SaveHexFile writes this text into all four 32-byte slots of its block, and ReadHexFile reads
    ''' back only the first copy.
    ''' </summary>
    Private m_LogFileServer As String
    Private m_AccessPointName As String
    Private m_UserName As String
    Private m_Password As String
#End Region

#Region "Property New"
    ''' <summary>
    ''' Sixteen telephone numbers, indexes 0 to 15. They are reached through the default property,
    ''' so Me(n), cfg(n) and cfg.Tels(n) all name the same slot.
    ''' </summary>
    Protected m_Tels() As String

    'New startup
    Private m_getmsg As Byte

    ''' <summary>
    ''' A number longer than 15 characters is refused with a message box and the old number stays;
    ''' each image slot for a number is 16 bytes wide. An index outside 0 to 15 raises
    ''' IndexOutOfRangeException in both the getter and the setter.
    ''' </summary>
    Default Public Property Tels(ByVal index As Integer) As String
        Get
            Return m_Tels(index)
        End Get
        Set(ByVal value As String)
            If value.Length > 15 Then
                MessageBox.Show("Error! Property Tels(" & index.ToString & ") : Set Value Out Of Range = " & value.ToString, strErrTitle, MessageBoxButtons.OK)
            Else
                m_Tels(index) = value
            End If
        End Set
    End Property

    Public Property ContinuousTime() As Date
        Get
            Return m_ContinuousTime
        End Get
        Set(ByVal value As Date)
            m_ContinuousTime = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the stored array itself, not a copy. SaveHexFile's For Each over it therefore sees
    ''' the live flags in index order 0 to 6.
    ''' </summary>
    Public ReadOnly Property AppointDays() As Boolean()
        Get
            Return m_AppointDays
        End Get
    End Property

    ''' <summary>
    ''' Index 0 to 6, Sunday first. It reads and writes the same array that the parameterless
    ''' AppointDays returns.
    ''' </summary>
    Public Property AppointDays(ByVal Index As Integer) As Boolean
        Get
            Return m_AppointDays(Index)
        End Get
        Set(ByVal value As Boolean)
            m_AppointDays(Index) = value
        End Set
    End Property

    ''' <summary>
    ''' Collection of 24 clsTimeList objects keyed by BaseName. The Integer overload is 1-based,
    ''' which matches SaveHexFile's appointment mask where list n is bit n-1.
    ''' </summary>
    Public ReadOnly Property AppointLists() As Collection
        Get
            Return m_AppointLists
        End Get
    End Property

    Public ReadOnly Property AppointLists(ByVal Index As Integer) As clsTimeList
        Get
            Return CType(m_AppointLists.Item(Index), clsTimeList)
        End Get
    End Property

    Public ReadOnly Property AppointLists(ByVal Key As String) As clsTimeList
        Get
            Return CType(m_AppointLists.Item(Key), clsTimeList)
        End Get
    End Property

    ''' <summary>
    ''' Accepts only Continuous, Scheduler or Appointment (0 to 2); any other value shows a message
    ''' box and leaves the mode unchanged. OpenFileCfg and ReadHexFile both store their value
    ''' through this setter.
    ''' </summary>
    Public Property RecMode() As enmRecMode
        Get
            Return m_RecMode
        End Get
        Set(ByVal value As enmRecMode)
            If value >= 0 AndAlso value <= 2 Then
                m_RecMode = value
            Else
                MessageBox.Show("Error! Property RecMode : Value Out Of Range = " & value.ToString, strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Stored as given. It appears as GetMsgEn in the XML and as byte 112 of the path block in the
    ''' image.
    ''' </summary>
    Public Property GetMsgEnable() As Byte
        Get
            Return m_getmsg
        End Get
        Set(ByVal value As Byte)
            m_getmsg = value
        End Set
    End Property

    ''' <summary>
    ''' Writes one element holding strText, escaped by the writer. It works only while SaveFileCfg
    ''' has xtw1 open; at any other time xtw1 is Nothing or closed.
    ''' </summary>
    Private Sub AddXmlNode(ByVal strElement As String, ByVal strText As String)
        xtw1.WriteStartElement(strElement)
        xtw1.WriteString(strText)
        xtw1.WriteEndElement()
    End Sub
#End Region

#Region "Constructor"
    ''' <summary>
    ''' A blank configuration: 4 Ai, 2 Di, the 7 upload day lists, the 7 record windows, 24
    ''' appointment times and 16 telephones, every time on 1 Jan 2009 (the form's pickers accept
    ''' no other date).
    ''' </summary>
    Public Sub New()
        ' Every time starts on this base date. OpenFileCfg and ReadHexFile rebuild stored times on
        ' the same date, so a load leaves the date parts unchanged.
        Dim dtBase As Date = #1/1/2009#
        f_Cul = New CultureInfo("en-US")
        xmlDoc = New Xml.XmlDocument
        strErrTitle = "Error! - " & frmMain.ProgramName

        ' Collection.Add throws on a repeated key, so each channel, day list, record window and
        ' appointment list needs a distinct BaseName for this constructor to finish.
        m_Ais = New Collection
        For i As Byte = 1 To 4
            Dim oAi As New clsAi(i, Me)
            m_Ais.Add(oAi, oAi.BaseName)
        Next
        m_Dis = New Collection
        For i As Byte = 1 To 2
            Dim oDi As New clsDi(i, Me)
            m_Dis.Add(oDi, oDi.BaseName)
        Next
        m_DayLists = New Collection
        For i As Byte = 1 To 7
            Dim oDay As New clsDayList(i)
            ' Each time list of a new day list is reset to the base date here, whatever time
            ' clsDayList itself gave it.
            For Each oTime As clsTimeList In oDay.TimeLists
                oTime.Time = dtBase
            Next
            m_DayLists.Add(oDay, oDay.BaseName)
        Next
        m_RecLists = New Collection
        For i As Byte = 1 To 7
            Dim oRec As New clsRecList(i)
            oRec.StartTime = dtBase
            oRec.StopTime = dtBase
            m_RecLists.Add(oRec, oRec.BaseName)
        Next
        m_AppointLists = New Collection
        For i As Byte = 1 To 24
            Dim oTime As New clsTimeList(i)
            oTime.Time = dtBase
            m_AppointLists.Add(oTime, oTime.BaseName)
        Next
        ' ReDim gives seven Boolean slots, 0 to 6, all False. ReDim m_Tels(15) below gives sixteen
        ' slots, 0 to 15.
        ReDim m_AppointDays(6)
        ReDim m_Tels(15)
        For i As Integer = 0 To 15
            ' Every number starts as an empty string, so SaveFileCfg and SaveHexFile can write all
            ' sixteen slots before the user has filled any.
            m_Tels(i) = ""
        Next

        m_RemoteIP = New Byte() {0, 0, 0, 0}
        m_LocalIP = New Byte() {0, 0, 0, 0}
        m_GatewayIP = New Byte() {0, 0, 0, 0}
        m_SubnetIP = New Byte() {0, 0, 0, 0}
        m_PriDnsIP = New Byte() {0, 0, 0, 0}
        m_SecDnsIP = New Byte() {0, 0, 0, 0}

        ' Text fields start empty rather than Nothing. SaveFileCfg calls ToString on several of
        ' them, and that call would throw on Nothing.
        m_HostName = ""
        m_dialNumber = ""
        m_Path = ""
        m_LocalHost = ""
        m_ModuleName = ""
        m_Version = ""
        m_SerialNumber = ""
        m_DeviceName = ""
        m_GroupName = ""
        m_GroupKey = ""
        m_TableName = ""
        m_Relay1On = ""
        m_Relay1Off = ""
        m_Relay2On = ""
        m_Relay2Off = ""
        m_Monitor = ""
        m_Upload = ""
        m_SMSPassword = ""
        m_LogFileServer = ""
        m_AccessPointName = ""
        m_UserName = ""
        m_Password = ""

        ' These defaults keep AvrgMeasure(Device) at 60 / 1 = 60 until the user changes the
        ' interval or the count. MaxUpload starts at its lowest accepted value, 1.
        m_RemotePort = 59999
        m_RecordInv = 60
        m_MaxUpload = 1
        m_AvrgMeasure = 1
        m_ContinuousTime = dtBase
        m_RTC = dtBase
    End Sub
#End Region

#Region "Funciton Load From File XML"
    ''' <summary>
    ''' Returns True when an element of that name exists anywhere in the loaded document, because
    ''' the XPath starts with //. And does not short-circuit, so both tests run even on Nothing;
    ''' TypeOf Nothing is simply False.
    ''' </summary>
    Private Function IsAvaliableTag(ByVal strTag As String) As Boolean
        Dim myNode As Xml.XmlNode
        myNode = xmlDoc.SelectSingleNode("//" + strTag)
        If Not myNode Is Nothing And TypeOf myNode Is Xml.XmlElement Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Loads filename into xmlDoc and reports each failure itself. A missing file gives an error
    ''' box, malformed XML gives a warning box plus a status line, and any other exception gives an
    ''' error box with its message. The caller only sees True or False.
    ''' </summary>
    Private Function LoadFileXML(ByVal filename As String) As Boolean
        Try
            Dim Message As String = "The file '{0}' was not found."
            If Not My.Computer.FileSystem.FileExists(filename) Then
                MessageBox.Show(String.Format(Message, filename), "Error - " + frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            ' Load replaces the whole document, so nothing from a previously opened file survives
            ' into the checks that follow.
            xmlDoc.Load(filename)
            Return True
        Catch ex As Xml.XmlException
            Dim err As String = "Invalid XML File: " + filename
            MessageBox.Show(err, "Warning - " + frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            frmMain.ShowTssl(err)
            Return False
        Catch ex As Exception
            Dim err As String = "Error! Func LoadFileXML: " + vbCrLf + "Filename: " + filename + vbCrLf + ex.Message
            MessageBox.Show(err)
            frmMain.ShowTssl(err)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Follows a path of element names and returns the trimmed inner text of the last one. The
    ''' first name is found anywhere with //; each later name is looked up only among the children
    ''' of the element found before it. Returns Nothing when a later name is missing, and an empty
    ''' string when the first name is missing or is the only name, since nothing is written then.
    ''' Example: (root, Upload, MaxUpload) finds the root, then its Upload child, then returns
    ''' MaxUpload's text.
    ''' </summary>
    Private Function ReadTag(ByVal ParamArray strTags() As String) As String
        Dim myReader As New StringWriter
        Dim myNode, myFind As Xml.XmlNode
        Dim CurrTag As UInteger
        Dim StrTag As String
        myNode = xmlDoc.SelectSingleNode("//" + strTags(0))
        If Not myNode Is Nothing And TypeOf myNode Is Xml.XmlElement Then
            CurrTag = 0
            For Each StrTag In strTags
                If CurrTag > 0 Then
                    myFind = myNode.SelectSingleNode(strTags(CurrTag))
                    If Not myFind Is Nothing And TypeOf myFind Is Xml.XmlElement Then
                        ' UBound is the index of the last name. Text is taken only there, so
                        ' intermediate elements are used for navigation and their own text is
                        ' never returned.
                        If CurrTag = UBound(strTags) Then
                            'Last tag.
                            myReader.WriteLine(myFind.InnerText)
                        Else
                            'Sub-tag
                            myNode = myFind
                        End If
                    Else
                        myReader.Close()
                        Return Nothing
                    End If
                End If
                ' CurrTag advances in step with the For Each, so strTags(CurrTag) is always the
                ' same string as StrTag.
                CurrTag += CType(1, UInteger)
            Next
        End If
        myReader.Close()
        ' WriteLine put a line break after the text. Trim removes it together with any whitespace
        ' around the element's content.
        Return myReader.ToString.Trim
    End Function

    ''' <summary>
    ''' Overwrites one slot of the caller's array and returns that same array. This lets OpenFileCfg
    ''' reuse one path array and change only its last name. Example: {root, DataBase, ""} with index
    ''' 2 and "TagNumber1" becomes {root, DataBase, TagNumber1}, and the next call overwrites that
    ''' slot again.
    ''' </summary>
    Private Function EditArr(ByRef arrEdit() As String, ByVal EditIndex As Integer, ByVal strEdit As String) As String()
        arrEdit(EditIndex) = strEdit
        Return arrEdit
    End Function

    ''' <summary>
    ''' Reads back what SaveFileCfg writes. A file that is not ZALDEDOR XML, or whose HeaderFile
    ''' names another model or file type, is refused with a status message. Scales are set before
    ''' setpoints and setpoints before hysteresis, because each setter checks against the one
    ''' before. On any failure the settings already read stay and False is returned.
    ''' </summary>
    Public Function OpenFileCfg(ByVal FileName As String) As Boolean
        ' cfg is Me, so every assignment below goes through this instance's property setters, with
        ' their range checks, truncation and message boxes.
        Dim cfg As clsDataCfgV2_0_0 = Me
        ' Base date given to every time parsed back from HH:mm:ss text. It matches the date the
        ' constructor gives every time.
        Dim dtBase As Date = #1/1/2009#
        Try
            ' The load and the three header checks run before any setting is touched, so a refused
            ' file leaves every property as it was.
            If LoadFileXML(FileName) = False Then Return False
            '   Check config file type
            If IsAvaliableTag("ZALDEDOR") = False Then
                frmMain.ShowTssl("This file isn't Zaldedor File.")
                Return False
            End If
            ' If HeaderFile or Model is missing, ReadTag returns Nothing. VB compares Nothing as
            ' an empty string, so the mismatch still refuses the file.
            If ReadTag("ZALDEDOR", "HeaderFile", "Model") <> Model Then
                frmMain.ShowTssl("This file isn't compatible with " & Model & ".")
                Return False
            End If
            If ReadTag("ZALDEDOR", "HeaderFile", "FileType") <> "FileConfig" Then
                frmMain.ShowTssl("This file isn't FileConfig.")
                Return False
            End If

            '==============================================================================================
            'Host_and_Input_Type
            Dim strArr() As String = {"ZALDEDOR", "Host_and_Input_Type", ""}
            ' HostName is cut to 32 characters by its setter. RemoteIP goes through the
            ' dotted-text setter, which updates the stored bytes one part at a time.
            cfg.HostName = ReadTag(EditArr(strArr, 2, "HostName"))
            cfg.RemoteIP = ReadTag(EditArr(strArr, 2, "RemoteIP"))
            ' CUShort raises an exception for text that is not a number from 0 to 65535, and that
            ' ends the read at this line.
            cfg.RemotePort = CUShort(ReadTag(EditArr(strArr, 2, "RemotePort")))
            ' Enum.Parse matches the member name that SaveFileCfg wrote with ToString,
            ' case-sensitively. Numeric text would also parse.
            cfg.ConnectType = CType([Enum].Parse(GetType(enmConnectType), ReadTag(EditArr(strArr, 2, "ConnectType"))), enmConnectType)

            '==============================================================================================
            'DataBase Identify
            strArr = New String() {"ZALDEDOR", "DataBase", ""}
            cfg.DeviceName = ReadTag(EditArr(strArr, 2, "DeviceName"))
            ' CByte raises an exception for text outside 0 to 255, so every tag number must fit in
            ' one byte.
            cfg.TagNumber1 = CByte(ReadTag(EditArr(strArr, 2, "TagNumber1")))
            cfg.TagNumber2 = CByte(ReadTag(EditArr(strArr, 2, "TagNumber2")))
            cfg.TagNumber3 = CByte(ReadTag(EditArr(strArr, 2, "TagNumber3")))
            cfg.TagNumber4 = CByte(ReadTag(EditArr(strArr, 2, "TagNumber4")))
            cfg.TagNumber5 = CByte(ReadTag(EditArr(strArr, 2, "TagNumber5")))
            cfg.TagNumber6 = CByte(ReadTag(EditArr(strArr, 2, "TagNumber6")))
            cfg.TagNumber7 = CByte(ReadTag(EditArr(strArr, 2, "TagNumber7")))
            cfg.TagNumber8 = CByte(ReadTag(EditArr(strArr, 2, "TagNumber8")))
            cfg.GetMsgEnable = CByte(ReadTag(EditArr(strArr, 2, "GetMsgEn")))

            cfg.GroupName = ReadTag(EditArr(strArr, 2, "GroupName"))
            cfg.GroupKey = ReadTag(EditArr(strArr, 2, "GroupKey"))
            cfg.TableName = ReadTag(EditArr(strArr, 2, "TableName"))
            ' The AutoName setter turns any non-zero value into 1.
            cfg.AutoName = CByte(ReadTag(EditArr(strArr, 2, "AutoName")))

            cfg.Relay1On = ReadTag(EditArr(strArr, 2, "OnRelay1"))
            cfg.Relay1Off = ReadTag(EditArr(strArr, 2, "OffRelay1"))

            cfg.Relay2On = ReadTag(EditArr(strArr, 2, "OnRelay2"))
            cfg.Relay2Off = ReadTag(EditArr(strArr, 2, "OffRelay2"))

            cfg.MonitorData = ReadTag(EditArr(strArr, 2, "MonitorData"))
            cfg.UploadData = ReadTag(EditArr(strArr, 2, "UploadData"))
            cfg.SMSPassword = ReadTag(EditArr(strArr, 2, "SMSPassword"))

            '==============================================================================================
            'Recipient Number
            strArr = New String() {"ZALDEDOR", "RecipientNumber", ""}
            For cnt As Integer = 0 To 15
                ' Tel1 to Tel16 fill slots 0 to 15. A stored number longer than 15 characters
                ' shows a message box, keeps that slot's earlier number, and reading continues. A
                ' missing TelN element makes ReadTag return Nothing, the setter's Length check
                ' then throws, and the read ends.
                cfg.Tels(cnt) = ReadTag(EditArr(strArr, 2, "Tel" & (cnt + 1).ToString))
            Next cnt

            '==============================================================================================
            'Path_of_server
            cfg.Path = ReadTag("ZALDEDOR", "Path_of_server", "Path")

            '==============================================================================================
            'FileLogger_of_server
            strArr = New String() {"ZALDEDOR", "FileLogger_of_server", ""}
            cfg.LogFileServer = ReadTag(EditArr(strArr, 2, "FileLogger"))
            cfg.AccessPointName = ReadTag(EditArr(strArr, 2, "AccessPoint"))
            cfg.UserName = ReadTag(EditArr(strArr, 2, "UserName"))
            cfg.Password = ReadTag(EditArr(strArr, 2, "Password"))

            '==============================================================================================
            'Ai & Alarm
            For Each oAi As clsAi In cfg.Ais
                With oAi
                    ' The element of this channel is picked by its BaseName attribute.
                    strArr = New String() {"ZALDEDOR", "Ais", "Ai[@BaseName='" & .BaseName & "']", ""}
                    ' A file without an Ai element for this BaseName makes ReadTag return Nothing
                    ' for every child. Text fields then take Nothing, and the first numeric
                    ' conversion decides whether the read goes on.
                    .Name = ReadTag(EditArr(strArr, 3, "Name"))
                    .Unit = ReadTag(EditArr(strArr, 3, "Unit"))
                    .Point = CByte(ReadTag(EditArr(strArr, 3, "Point")))
                    .Type = CType([Enum].Parse(GetType(clsAi.enmAiType), ReadTag(EditArr(strArr, 3, "Type"))), clsAi.enmAiType)
                    .MaxScale = CSng(ReadTag(EditArr(strArr, 3, "MaxScale")))
                    .MinScale = CSng(ReadTag(EditArr(strArr, 3, "MinScale")))
                    .Span = CSng(ReadTag(EditArr(strArr, 3, "Span")))
                    .Zero = CSng(ReadTag(EditArr(strArr, 3, "Zero")))
                    ' En holds True or False text. CBool also accepts numeric text, where any
                    ' non-zero number gives True.
                    .RecordEnable = CBool(ReadTag(EditArr(strArr, 3, "En")))

                    '===========================================
                    ' Alarm
                    .Alarm(1).ArmType = CType([Enum].Parse(GetType(clsAlarm.enmArmType), ReadTag(EditArr(strArr, 3, "AlarmType1"))), clsAlarm.enmArmType)
                    .Alarm(1).AlarmEnable = CBool(ReadTag(EditArr(strArr, 3, "AlarmEnable1")))
                    .Alarm(1).OnRelayAlarm = CBool(ReadTag(EditArr(strArr, 3, "RelayControl1")))
                    ' Only alarm 1 has a FilterTimeout element in the file, since SaveFileCfg
                    ' writes it from alarm 1 alone. Alarm 2 keeps the FilTM value it had.
                    .Alarm(1).FilTM = CByte(ReadTag(EditArr(strArr, 3, "FilterTimeout")))
                    ' An alarm holds the setpoint and hysteresis of its own direction only.
                    If .Alarm(1).ArmType = clsAlarm.enmArmType.High Then
                        .Alarm(1).SetpointHi = CSng(ReadTag(EditArr(strArr, 3, "SetpointHi1")))
                        ' HysteresisHi1 goes through the alarm's default property with Direct
                        ' mode, the same expression SaveFileCfg writes it from.
                        .Alarm(1)(clsAlarm.enmHysMode.Direct) = CSng(ReadTag(EditArr(strArr, 3, "HysteresisHi1")))
                    Else
                        .Alarm(1).SetpointLow = CSng(ReadTag(EditArr(strArr, 3, "SetpointLow1")))
                        .Alarm(1).HysterLow(clsAlarm.enmHysMode.Direct) = CSng(ReadTag(EditArr(strArr, 3, "HysteresisLow1")))
                    End If
                    .Alarm(1).MsgArm = ReadTag(EditArr(strArr, 3, "MessageAlarm1"))
                    .Alarm(1).MsgNor = ReadTag(EditArr(strArr, 3, "MessageNormal1"))

                    ' Alarm 2 follows the same steps as alarm 1, using the element names that end
                    ' in 2, except for the filter timeout.
                    .Alarm(2).ArmType = CType([Enum].Parse(GetType(clsAlarm.enmArmType), ReadTag(EditArr(strArr, 3, "AlarmType2"))), clsAlarm.enmArmType)
                    .Alarm(2).AlarmEnable = CBool(ReadTag(EditArr(strArr, 3, "AlarmEnable2")))
                    .Alarm(2).OnRelayAlarm = CBool(ReadTag(EditArr(strArr, 3, "RelayControl2")))
                    If .Alarm(2).ArmType = clsAlarm.enmArmType.High Then
                        .Alarm(2).SetpointHi = CSng(ReadTag(EditArr(strArr, 3, "SetpointHi2")))
                        .Alarm(2)(clsAlarm.enmHysMode.Direct) = CSng(ReadTag(EditArr(strArr, 3, "HysteresisHi2")))
                    Else
                        .Alarm(2).SetpointLow = CSng(ReadTag(EditArr(strArr, 3, "SetpointLow2")))
                        .Alarm(2).HysterLow(clsAlarm.enmHysMode.Direct) = CSng(ReadTag(EditArr(strArr, 3, "HysteresisLow2")))
                    End If
                    .Alarm(2).MsgArm = ReadTag(EditArr(strArr, 3, "MessageAlarm2"))
                    .Alarm(2).MsgNor = ReadTag(EditArr(strArr, 3, "MessageNormal2"))
                End With
            Next

            '==============================================================================================
            'Di
            For Each oDi As clsDi In cfg.Dis
                With oDi
                    strArr = New String() {"ZALDEDOR", "Dis", "Di[@BaseName='" & .BaseName & "']", ""}
                    ' Same BaseName lookup as the Ai loop, here under the Dis element.
                    .Name = ReadTag(EditArr(strArr, 3, "Name"))
                    .Unit = ReadTag(EditArr(strArr, 3, "Unit"))
                    .Point = CByte(ReadTag(EditArr(strArr, 3, "Point")))
                    .Multiply = CSng(ReadTag(EditArr(strArr, 3, "Multiply")))
                    .Type = CType([Enum].Parse(GetType(clsDi.enmDiType), ReadTag(EditArr(strArr, 3, "Type"))), clsDi.enmDiType)
                    .RecordEnable = CBool(ReadTag(EditArr(strArr, 3, "En")))

                    '===========================================
                    'Alarm
                    .AlarmEnable = CBool(ReadTag(EditArr(strArr, 3, "AlarmEnable")))
                    .FilTM = CByte(ReadTag(EditArr(strArr, 3, "FilterTimeout")))
                    ' A Di has a single Setpoint, with no direction or hysteresis as the Ai alarms
                    ' have.
                    .Setpoint = CSng(ReadTag(EditArr(strArr, 3, "Setpoint")))
                    .MsgHi = ReadTag(EditArr(strArr, 3, "MessageHi"))
                    .MsgLow = ReadTag(EditArr(strArr, 3, "MessageLow"))

                    '===========================================
                    'TOTAL
                    .TotalName = ReadTag(EditArr(strArr, 3, "TotalName"))
                    ' TotalEn sets TotalCtrl. SaveHexFile writes it as one byte right after the
                    ' 16-byte total name.
                    .TotalCtrl = CBool(ReadTag(EditArr(strArr, 3, "TotalEn")))
                End With
            Next

            '==============================================================================================
            'UploadMode
            ' UploadEnable is kept only for channels whose type is already read, so it follows the
            ' Ai and Di types.
            strArr = New String() {"ZALDEDOR", "Upload", ""}
            ' Direct access stores the mode as written in the file (Scheduler or Interval). The
            ' Module_ form used by the image is one higher.
            cfg.UploadMode(enmAccessMode.Direct) = CType([Enum].Parse(GetType(enmUploadMode), ReadTag(EditArr(strArr, 2, "UploadMode"))), enmUploadMode)
            ' MaxUpload accepts 1 to 65535 only. A 0 in the file shows a message box and keeps the
            ' old value, and reading continues.
            cfg.MaxUpload = CUInt(ReadTag(EditArr(strArr, 2, "MaxUpload")))
            cfg.UploadInv = CUInt(ReadTag(EditArr(strArr, 2, "UploadInv")))
            ' Bits 0 to 3 stand for Ai 1 to 4, bits 4 and 5 for Di 1 and 2 as Counter, and bits 6
            ' and 7 for Di 1 and 2 as Status. Example: 17 turns on Ai 1 and a Counter Di 1.
            cfg.UploadEnable = CUInt(ReadTag(EditArr(strArr, 2, "UploadEnable")))
            For Each oDay As clsDayList In cfg.DayLists
                Dim strDay As String = "DayList[@BaseName='" & oDay.BaseName & "']"
                ' Each DayList element holds its own Enable plus one child element per time list,
                ' and each child is named by that time list's BaseName.
                oDay.Enable = CBool(ReadTag("ZALDEDOR", "Upload", "Upload_DayLists", strDay, "Enable"))
                For Each oTime As clsTimeList In oDay.TimeLists
                    With oTime
                        strArr = New String() {"ZALDEDOR", "Upload", "Upload_DayLists", strDay, .BaseName, ""}
                        .Enable = CBool(ReadTag(EditArr(strArr, 5, "Enable")))
                        ' The time is parsed from HH:mm:ss text with the en-US culture and placed
                        ' on the base date.
                        .Time = StrTimeToDate(ReadTag(EditArr(strArr, 5, "Time")), f_Cul, dtBase)
                    End With
                Next
            Next

            '==============================================================================================
            'Saving Data
            ' RecordInv (seconds) comes before AvrgMeasure, as in the file.
            strArr = New String() {"ZALDEDOR", "Record", ""}
            ' The RecMode setter refuses values above 2 with a message box.
            cfg.RecMode = CType([Enum].Parse(GetType(enmRecMode), ReadTag(EditArr(strArr, 2, "RecordMode"))), enmRecMode)
            ' Device mode stores the seconds unchanged. Example: RecordInv 60 followed by
            ' AvrgMeasure 4 makes AvrgMeasure(Device) return 60 / 4 = 15.
            cfg.RecordInv(enmPropertyType.Device) = CUInt(ReadTag(EditArr(strArr, 2, "RecordInv")))
            ' Display mode stores the count directly and refuses 0 with a message box.
            cfg.AvrgMeasure(enmPropertyType.Display) = CUInt(ReadTag(EditArr(strArr, 2, "AvrgMeasure")))
            cfg.ContinuousTime = StrTimeToDate(ReadTag(EditArr(strArr, 2, "ContinuousTime")), f_Cul, dtBase)
            For Each oRec As clsRecList In cfg.RecLists
                With oRec
                    ' StartDay is fixed by the list's order, so only the stop day is read.
                    strArr = New String() {"ZALDEDOR", "Record", "SchedulerLists", "RecList[@BaseName='" & .BaseName & "']", ""}
                    .Enable = CBool(ReadTag(EditArr(strArr, 4, "Enable")))
                    .StartTime = StrTimeToDate(ReadTag(EditArr(strArr, 4, "StartTime")), f_Cul, dtBase)
                    ' StopDay is the clsRecList.enmDay member name that SaveFileCfg wrote with
                    ' ToString.
                    .StopDay = CType([Enum].Parse(GetType(clsRecList.enmDay), ReadTag(EditArr(strArr, 4, "StopDay"))), clsRecList.enmDay)
                    .StopTime = StrTimeToDate(ReadTag(EditArr(strArr, 4, "StopTime")), f_Cul, dtBase)
                End With
            Next

            strArr = New String() {"ZALDEDOR", "Record", "Appointment", "AppointDays", ""}
            ' The day names map to indexes 0 (Sunday) to 6 (Saturday), the same order SaveHexFile
            ' packs into bits 0 to 6.
            cfg.AppointDays(0) = CBool(ReadTag(EditArr(strArr, 4, "Sunday")))
            cfg.AppointDays(1) = CBool(ReadTag(EditArr(strArr, 4, "Monday")))
            cfg.AppointDays(2) = CBool(ReadTag(EditArr(strArr, 4, "Tuesday")))
            cfg.AppointDays(3) = CBool(ReadTag(EditArr(strArr, 4, "Wednesday")))
            cfg.AppointDays(4) = CBool(ReadTag(EditArr(strArr, 4, "Thursday")))
            cfg.AppointDays(5) = CBool(ReadTag(EditArr(strArr, 4, "Friday")))
            cfg.AppointDays(6) = CBool(ReadTag(EditArr(strArr, 4, "Saturday")))
            For Each oList As clsTimeList In cfg.AppointLists
                With oList
                    strArr = New String() {"ZALDEDOR", "Record", "Appointment", "AppointTimes", "AppointLists[@BaseName='" & .BaseName & "']", ""}
                    ' Each AppointLists element under AppointTimes is matched by BaseName, as
                    ' SaveFileCfg wrote it.
                    .Enable = CBool(ReadTag(EditArr(strArr, 5, "Enable")))
                    .Time = StrTimeToDate(ReadTag(EditArr(strArr, 5, "Time")), f_Cul, dtBase)
                End With
            Next

            '==============================================================================================
            'Saving Data Indexer
            cfg.RearRecInx = CUInt(ReadTag("ZALDEDOR", "RecordIndexer", "RearRecInx"))
            cfg.FrontRecInx = CUInt(ReadTag("ZALDEDOR", "RecordIndexer", "FrontRecInx"))
            ' Reaching this line means every element above was found and parsed, including both
            ' record indexes.
            Return True
        Catch ex As Exception
            frmMain.ShowTssl("Error! Func OpenFileCfg : " & ex.Message)
            Return False
        End Try
    End Function

#End Region

#Region "Convert class to CfgHex Load from file.xml"
    ''' <summary>
    ''' Writes the whole configuration as a binary image built in one 128-byte buffer. Each section
    ''' is copied in at the running offset i; the buffer is then written out (128 bytes or a shorter
    ''' record), cleared, and i is reset to 0. The order of writes is exactly the layout ReadHexFile
    ''' reads, so a field added or moved here must move there as well. Unused bytes are filled with
    ''' 255, and the fixed texts and codes are written as given.
    ''' </summary>
    Public Function SaveHexFile(ByVal FileName As String) As Boolean
        Dim Bytepartition() As Byte
        Dim FileHex() As Byte
        Dim i As Integer
        Dim k As Integer
        Dim sfsCfgHex As FileStream = Nothing

        Try
            ' FileMode.Create truncates an existing file, so a failed save leaves only the blocks
            ' written before the exception.
            sfsCfgHex = File.Open(FileName, FileMode.Create)

            'Start: Model & Type
            '############################################################
            ReDim FileHex(127)
            ' Block at offset 0: the fixed model text in 16 bytes, the fixed version text in 8,
            ' the serial number in 4 at offset 24, eight fixed bytes, four 255s, then 255 fill up
            ' to 128.
            i = 0
            k = 0
            'Model
            '======================================================
            Array.ConstrainedCopy(GetBytes("CL27 GPRS", 16), 0, FileHex, i, 16)
            ' ConstrainedCopy either copies every byte or throws and leaves the buffer unchanged.
            ' Each GetBytes call must therefore return at least as many bytes as its slot is wide,
            ' and every text slot below relies on this.
            i += 16
            k += 16

            'Version
            '======================================================
            Array.ConstrainedCopy(GetBytes("V3.0.0", 8), 0, FileHex, i, 8)
            i += 8
            k += 8

            'SerialNumber
            '======================================================
            Array.ConstrainedCopy(GetBytes(SerialNumber, 4), 0, FileHex, i, 4)
            i += 4
            k += 4

            'Remain bytes
            '======================================================
            Bytepartition = New Byte() {0, 80, 194, 61, 65, 0, 255, 255}
            Array.ConstrainedCopy(Bytepartition, 0, FileHex, i, 8)
            i += 8
            k += 8

            Bytepartition = New Byte() {255, 255, 255, 255}
            Array.ConstrainedCopy(Bytepartition, 0, FileHex, i, 4)
            i += 4
            k += 4

            Bytepartition = New Byte() {255, 255, 255, 255, 255, 255, 255, 255}
            ' Eleven 8-byte runs of 255 complete the block: 16 + 8 + 4 + 8 + 4 + 88 = 128.
            For cnt As Integer = 1 To 11
                Array.ConstrainedCopy(Bytepartition, 0, FileHex, i, 8)
                i += 8
                k += 8
            Next

            ' Every block write is followed by Array.Clear and i = 0, so each section starts at
            ' byte 0 of a zeroed buffer.
            sfsCfgHex.Write(FileHex, 0, 128)
            Array.Clear(FileHex, 0, 128)
            ' From here the buffer holds the block at 128: dial number, user name, password and
            ' local host name in 16 bytes each, then five four-byte addresses from offset 64.
            i = 0
            'End: Model & Type
            '############################################################
            'Start: 3G tele section
            '############################################################
            'Dial number
            Array.ConstrainedCopy(GetBytes(DialNumber, 16), 0, FileHex, i, 16)
            i += 16
            k += 16

            'User name
            Array.ConstrainedCopy(GetBytes(UserName, 16), 0, FileHex, i, 16)
            i += 16
            k += 16

            'Password
            Array.ConstrainedCopy(GetBytes(Password, 16), 0, FileHex, i, 16)
            i += 16
            k += 16

            'LocalHOST
            Array.ConstrainedCopy(GetBytes(LocalHost, 16), 0, FileHex, i, 16)
            i += 16
            k += 16

            'LocalIPBytArr
            Array.ConstrainedCopy(LocalIPBytArr, 0, FileHex, i, 4)
            ' The byte arrays are copied as stored, so each address keeps its dotted order in the
            ' image.
            i += 4
            k += 4

            'GatewayIP
            Array.ConstrainedCopy(GatewayIPBytArr, 0, FileHex, i, 4)
            i += 4
            k += 4

            'SubnetIP
            Array.ConstrainedCopy(SubnetIPBytArr, 0, FileHex, i, 4)
            i += 4
            k += 4

            'PriDns
            Array.ConstrainedCopy(PriDnsIPBytArr, 0, FileHex, i, 4)
            i += 4
            k += 4

            'SecDns
            Array.ConstrainedCopy(SecDnsIPBytArr, 0, FileHex, i, 4)
            i += 4
            k += 4

            'ConnectType
            If ConnectType = enmConnectType.DNS_Name Then
                ' Byte 84 of this block is 1 for DNS_Name and 0 for IP, followed by three 255s.
                FileHex(i) = 1
            Else
                FileHex(i) = 0
            End If
            i += 1
            k += 1

            'Rerserve: unknow
            Bytepartition = New Byte() {255, 255, 255}
            Array.ConstrainedCopy(Bytepartition, 0, FileHex, i, 3)
            i += 3
            k += 3
            'End: 3G tele section
            '############################################################
            'Start: Server_Info
            '############################################################
            'TimeOutDataServer
            Array.ConstrainedCopy(GetBytes(CInt(600)), 2, FileHex, i, 2)
            ' Two fixed timeouts of 600 come next. Each takes two bytes from offset 2 of the
            ' integer's bytes and sits at offsets 88 and 90.
            i += 2
            k += 2

            'TimeOutLogServer
            Array.ConstrainedCopy(GetBytes(CInt(600)), 2, FileHex, i, 2)
            i += 2
            k += 2

            'Remote port
            Array.ConstrainedCopy(GetBytes(RemotePort), 0, FileHex, i, 2)
            ' The remote port fills four two-byte slots at offsets 92 to 99, the same value each
            ' time.
            i += 2
            k += 2

            'Remote port DATA
            Array.ConstrainedCopy(GetBytes(RemotePort), 0, FileHex, i, 2)
            i += 2
            k += 2

            'Remote port LOGIN
            Array.ConstrainedCopy(GetBytes(RemotePort), 0, FileHex, i, 2)
            i += 2
            k += 2

            'Remote port FileLong
            Array.ConstrainedCopy(GetBytes(RemotePort), 0, FileHex, i, 2)
            i += 2
            k += 2

            'Remote IP Address
            Array.ConstrainedCopy(RemoteIPBytArr, 0, FileHex, i, 4)
            i += 4
            k += 4

            ' The remote address fills four slots at offsets 100 to 115, each a copy of the same
            ' four bytes.
            Array.ConstrainedCopy(RemoteIPBytArr, 0, FileHex, i, 4)
            i += 4
            k += 4

            Array.ConstrainedCopy(RemoteIPBytArr, 0, FileHex, i, 4)
            i += 4
            k += 4

            Array.ConstrainedCopy(RemoteIPBytArr, 0, FileHex, i, 4)
            i += 4
            k += 4

            'Rerserve: unknow
            Bytepartition = New Byte() {0, 0, 0, 0}
            ' Four zero bytes at 116 and eight 255s at 120 close the block at 128.
            Array.ConstrainedCopy(Bytepartition, 0, FileHex, i, 4)
            i += 4
            k += 4

            'Rerserve: unknow
            Bytepartition = New Byte() {255, 255, 255, 255, 255, 255, 255, 255}
            Array.ConstrainedCopy(Bytepartition, 0, FileHex, i, 8)
            i += 8
            k += 8

            sfsCfgHex.Write(FileHex, 0, 128)
            Array.Clear(FileHex, 0, 128)
            i = 0
            'End: Server_Info
            '############################################################
            'Start: CounterCal
            '############################################################
            For cnt As Integer = 0 To 31
                ' Block at 256: 32 four-byte zero slots, each taken from the first four bytes that
                ' GetBytes returns for a Double zero. ReadHexFile skips the whole block.
                Array.ConstrainedCopy(GetBytes(CDbl(0)), 0, FileHex, i, 4)
                i += 4
                k += 4
            Next cnt
            sfsCfgHex.Write(FileHex, 0, 128)
            Array.Clear(FileHex, 0, 128)
            i = 0
            'End: CounterCal
            '############################################################
            'Start: Channel
            '############################################################
            'Dis
            '=======================================================
            Dim oData As clsDi
            ' Di records are 64 bytes each, at image offsets 384 and 448: name 16 bytes, unit 12,
            ' point at 28, type at 29, record flag at 30, 255 at 31, Multiply at 32, then 255
            ' fill.
            For Each oData In m_Dis
                With oData
                    '16
                    Array.ConstrainedCopy(GetBytes(.Name, 16), 0, FileHex, i, 16)
                    i += 16
                    k += 16

                    '12
                    Array.ConstrainedCopy(GetBytes(.Unit, 12), 0, FileHex, i, 12)
                    i += 12
                    k += 12

                    '1
                    FileHex(i) = .Point
                    i += 1
                    k += 1

                    '1
                    FileHex(i) = .Type
                    ' The Di type enum is stored in one byte, and ReadHexFile casts it back to
                    ' clsDi.enmDiType.
                    i += 1
                    k += 1

                    '1
                    If .RecordEnable Then
                        FileHex(i) = 1
                    Else
                        FileHex(i) = 0
                    End If
                    i += 1
                    k += 1

                    '1
                    FileHex(i) = 255
                    i += 1
                    k += 1

                    '4
                    Array.ConstrainedCopy(GetBytes(.Multiply), 0, FileHex, i, 4)
                    i += 4
                    k += 4

                    '4
                    Bytepartition = New Byte() {255, 255, 255, 255}
                    Array.ConstrainedCopy(Bytepartition, 0, FileHex, i, 4)
                    i += 4
                    k += 4

                    '8
                    Bytepartition = New Byte() {255, 255, 255, 255, 255, 255, 255, 255}
                    'End DI

                    For cnt As Integer = 0 To 2
                        ' Four 255s at 36 plus three 8-byte runs fill bytes 36 to 63.
                        Array.ConstrainedCopy(Bytepartition, 0, FileHex, i, 8)
                        i += 8
                        k += 8
                    Next
                End With
                ' Only the first 64 buffer bytes are written, one record per Di. Clearing all 128
                ' keeps the next record free of old bytes.
                sfsCfgHex.Write(FileHex, 0, 64)
                Array.Clear(FileHex, 0, 128)
                i = 0
            Next
            'End Dis
            '=======================================================
            'Ais
            '=======================================================
            Dim oAi As clsAi
            ' Ai records are 64 bytes each, at offsets 512 to 767. Name, unit, point, AiType and
            ' record flag sit as in a Di record; then eight four-byte values from offset 32 in
            ' this order: MaxIn, MinIn, MaxScale, MinScale, RTer, Span, Zero, Bias.
            For Each oAi In m_Ais
                With oAi
                    '16
                    Array.ConstrainedCopy(GetBytes(.Name, 16), 0, FileHex, i, 16)
                    i += 16
                    k += 16

                    '12
                    Array.ConstrainedCopy(GetBytes(.Unit, 12), 0, FileHex, i, 12)
                    i += 12
                    k += 12

                    '1
                    FileHex(i) = .Point
                    i += 1
                    k += 1

                    '1
                    FileHex(i) = .AiType
                    i += 1
                    k += 1

                    '1
                    If .RecordEnable Then
                        FileHex(i) = 1
                    Else
                        FileHex(i) = 0
                    End If
                    i += 1
                    k += 1

                    '1
                    FileHex(i) = 255
                    i += 1
                    k += 1

                    '4
                    Array.ConstrainedCopy(GetBytes(.MaxIn), 0, FileHex, i, 4)
                    i += 4
                    k += 4

                    '4
                    Array.ConstrainedCopy(GetBytes(.MinIn), 0, FileHex, i, 4)
                    i += 4
                    k += 4

                    '4
                    Array.ConstrainedCopy(GetBytes(.MaxScale), 0, FileHex, i, 4)
                    i += 4
                    k += 4

                    '4
                    Array.ConstrainedCopy(GetBytes(.MinScale), 0, FileHex, i, 4)
                    i += 4
                    k += 4

                    '4
                    Array.ConstrainedCopy(GetBytes(.RTer), 0, FileHex, i, 4)
                    i += 4
                    k += 4

                    '4
                    Array.ConstrainedCopy(GetBytes(.Span), 0, FileHex, i, 4)
                    i += 4
                    k += 4

                    '4
                    Array.ConstrainedCopy(GetBytes(.Zero), 0, FileHex, i, 4)
                    i += 4
                    k += 4

                    '4
                    Array.ConstrainedCopy(GetBytes(.Bias), 0, FileHex, i, 4)
                    i += 4
                    k += 4

                End With
                sfsCfgHex.Write(FileHex, 0, 64)
                Array.Clear(FileHex, 0, 128)
                i = 0
            Next
            '=======================================================
            'Ais(CurrExecute: ResOffset: Attend: Remain)
            '===============================================================
            Bytepartition = New Byte() {255, 255, 255, 255, 255, 255, 255, 255}
            ' A block of 128 bytes of 255 at offset 768 separates the two Ai tables.
            For cnt As Integer = 0 To 15
                Array.ConstrainedCopy(Bytepartition, 0, FileHex, i, 8)
                i += 8
                k += 8
            Next cnt

            sfsCfgHex.Write(FileHex, 0, 128)
            Array.Clear(FileHex, 0, 128)
            'End:Ais
            '===============================================================
            i = 0

            'For Each oAi In m_Ais
            '===============================================================
            For Each oAi In m_Ais
                ' Second Ai table, 32 bytes per channel from offset 896: CurrExecute, ResOffset
                ' and Attend at 0, 4 and 8, then 255 fill.
                With oAi
                    '4
                    Array.ConstrainedCopy(GetBytes(.CurrExecute), 0, FileHex, i, 4)
                    i += 4
                    k += 4

                    '4
                    Array.ConstrainedCopy(GetBytes(.ResOffset), 0, FileHex, i, 4)
                    i += 4
                    k += 4

                    '4
                    Array.ConstrainedCopy(GetBytes(.Attend), 0, FileHex, i, 4)
                    i += 4
                    k += 4

                    '16
                    Bytepartition = New Byte() {255, 255, 255, 255}
                    ' Five four-byte runs of 255 take the record from 12 to 32 bytes, the length
                    ' written below.
                    For cnt As Integer = 0 To 4
                        Array.ConstrainedCopy(Bytepartition, 0, FileHex, i, 4)
                        i += 4
                        k += 4
                    Next cnt
                End With
                ' Four 32-byte records end at offset 1024, where the calibration block starts.
                sfsCfgHex.Write(FileHex, 0, 32)
                Array.Clear(FileHex, 0, 128)
                i = 0
            Next
            'End:Ais
            '========================================================

            'Zero & Span
            '====================================================
            Array.ConstrainedCopy(GetBytes(Zero100mV), 0, FileHex, i, 4)
            ' Block at 1024: the four zero values, then the four span values, 4 bytes each, then
            ' 24 four-byte runs of 255 to reach 128.
            i += 4
            k += 4

            Array.ConstrainedCopy(GetBytes(Zero500mV), 0, FileHex, i, 4)
            i += 4
            k += 4

            '4
            Array.ConstrainedCopy(GetBytes(Zero1Volt), 0, FileHex, i, 4)
            i += 4
            k += 4

            '4
            Array.ConstrainedCopy(GetBytes(Zero2Volt), 0, FileHex, i, 4)
            i += 4
            k += 4

            '4
            Array.ConstrainedCopy(GetBytes(Span100mV), 0, FileHex, i, 4)
            i += 4
            k += 4

            '4
            Array.ConstrainedCopy(GetBytes(Span500mV), 0, FileHex, i, 4)
            i += 4
            k += 4

            '4
            Array.ConstrainedCopy(GetBytes(Span1Volt), 0, FileHex, i, 4)
            i += 4
            k += 4

            '4
            Array.ConstrainedCopy(GetBytes(Span2Volt), 0, FileHex, i, 4)
            i += 4
            k += 4

            'Remain bytes
            Bytepartition = New Byte() {255, 255, 255, 255}
            For cnt As Integer = 0 To 23
                Array.ConstrainedCopy(Bytepartition, 0, FileHex, i, 4)
                i += 4
                k += 4
            Next cnt
            sfsCfgHex.Write(FileHex, 0, 128)
            Array.Clear(FileHex, 0, 128)
            i = 0
            'End:Zero & Span
            '====================================================
            Bytepartition = New Byte() {255, 255, 255, 255, 255, 255, 255, 255}
            ' Two more 128-byte blocks of 255 fill offsets 1152 to 1407.
            For h As Integer = 0 To 1
                For cnt As Integer = 0 To 15
                    Array.ConstrainedCopy(Bytepartition, 0, FileHex, i, 8)
                    i += 8
                    k += 8
                Next cnt
                sfsCfgHex.Write(FileHex, 0, 128)
                Array.Clear(FileHex, 0, 128)
                i = 0
            Next

            'End Start: TWO Tele
            '####################################################
            'Start String
            '####################################################

            '32
            Array.ConstrainedCopy(GetBytes(AccessPointName, 32), 0, FileHex, i, 32)
            ' Block at 1408: access point name 32 bytes, table name 32, group name 32, group key
            ' 16, AutoName at 112, three 255s, and the SMS password in 12 bytes at 116.
            i += 32
            k += 32

            '32
            Array.ConstrainedCopy(GetBytes(TableName, 32), 0, FileHex, i, 32)
            i += 32
            k += 32

            '32
            Array.ConstrainedCopy(GetBytes(GroupName, 32), 0, FileHex, i, 32)
            i += 32
            k += 32

            '16
            Array.ConstrainedCopy(GetBytes(GroupKey, 16), 0, FileHex, i, 16)
            i += 16
            k += 16

            '1
            FileHex(i) = AutoName
            i += 1
            k += 1

            '3
            Bytepartition = New Byte() {255, 255, 255}
            Array.ConstrainedCopy(Bytepartition, 0, FileHex, i, 3)
            i += 3
            k += 3

            '12
            Array.ConstrainedCopy(GetBytes(SMSPassword, 12), 0, FileHex, i, 12)
            i += 12
            k += 12

            sfsCfgHex.Write(FileHex, 0, 128)
            Array.Clear(FileHex, 0, 128)
            i = 0
            'End Start String
            '####################################################

            'Start:Remain
            'Request is reserve
            '####################################################

            '128
            Bytepartition = New Byte() {255, 255, 255, 255, 255, 255, 255, 255}
            ' Reserved 128 bytes of 255 at offset 1536.
            For cnt As Integer = 0 To 15
                Array.ConstrainedCopy(Bytepartition, 0, FileHex, i, 8)
                i += 8
                k += 8
            Next cnt
            sfsCfgHex.Write(FileHex, 0, 128)
            Array.Clear(FileHex, 0, 128)
            i = 0
            'End:Remain
            '####################################################

            'Start: Path
            Array.ConstrainedCopy(GetBytes(Path, 64), 0, FileHex, i, 64)
            ' Block at 1664: path 64 bytes, device name 32, the eight tag numbers at 96, MaxUpload
            ' at 104, four 255s at 108, GetMsgEnable at 112, then 255 fill to 128.
            i += 64
            k += 64

            '32
            Array.ConstrainedCopy(GetBytes(DeviceName, 32), 0, FileHex, i, 32)
            i += 32
            k += 32

            '8
            Bytepartition = New Byte() {TagNumber1, TagNumber2, TagNumber3, m_TagNumber4, TagNumber5, TagNumber6, TagNumber7, TagNumber8}
            ' m_TagNumber4 is the field behind TagNumber4, so the eight bytes are the eight tag
            ' properties in order.
            Array.ConstrainedCopy(Bytepartition, 0, FileHex, i, 8)
            i += 8
            k += 8

            '4
            Array.ConstrainedCopy(GetBytes(MaxUpload), 0, FileHex, i, 4)
            i += 4
            k += 4

            '4
            Bytepartition = New Byte() {255, 255, 255, 255}
            Array.ConstrainedCopy(Bytepartition, 0, FileHex, i, 4)
            i += 4
            k += 4

            '1
            'GET MSG Enable
            FileHex(i) = GetMsgEnable
            i += 1
            k += 1

            '3
            Bytepartition = New Byte() {255, 255, 255}
            Array.ConstrainedCopy(Bytepartition, 0, FileHex, i, 3)
            i += 3
            k += 3

            '4
            Bytepartition = New Byte() {255, 255, 255, 255}
            For cnt As Integer = 0 To 2
                Array.ConstrainedCopy(Bytepartition, 0, FileHex, i, 4)
                i += 4
                k += 4
            Next cnt

            sfsCfgHex.Write(FileHex, 0, 128)
            Array.Clear(FileHex, 0, 128)
            i = 0
            'End: Path

            '#######################################################################
            'Start String(MonitorData, .....)
            For cnt As Integer = 0 To 3
                ' Block at 1792: the log file server text four times, in 32-byte slots at 0, 32,
                ' 64 and 96.
                Array.ConstrainedCopy(GetBytes(LogFileServer, 32), 0, FileHex, i, 32)
                i += 32
                k += 32
            Next cnt

            sfsCfgHex.Write(FileHex, 0, 128)
            Array.Clear(FileHex, 0, 128)
            i = 0

            'End: String(MonitorData, .....)
            '#######################################################################
            'Start String: Name
            Array.ConstrainedCopy(GetBytes(HostName, 32), 0, FileHex, i, 32)
            ' Block at 1920: host name in 32 bytes, then twelve 8-byte runs of 255.
            i += 32
            k += 32
            'End String: Name
            '#######################################################################
            'Start: Remain
            '#######################################################################

            '8
            Bytepartition = New Byte() {255, 255, 255, 255, 255, 255, 255, 255}
            For cnt As Integer = 0 To 11
                Array.ConstrainedCopy(Bytepartition, 0, FileHex, i, 8)
                i += 8
                k += 8
            Next cnt

            sfsCfgHex.Write(FileHex, 0, 128)
            Array.Clear(FileHex, 0, 128)
            i = 0

            'End: Remain
            '#######################################################################
            'Start Channel(Alarms)
            For Each oAi In m_Ais
                ' Alarm records start at offset 2048, 16 bytes each, in channel order and then
                ' alarm order. Enable is at 0, type at 1, FilTM as a two-byte Short at 2, GetV1 at
                ' 4, GetV2 at 8, the relay flag at 12, then three 255s. Each record is written as
                ' soon as it is complete.
                With oAi
                    For Each oAlarm As clsAlarm In oAi.Alarm
                        If oAlarm.AlarmEnable Then FileHex(i) = 1 Else FileHex(i) = 0
                        i += 1
                        k += 1

                        '1
                        FileHex(i) = CByte(oAlarm.ArmType)
                        i += 1
                        k += 1

                        '2
                        Array.ConstrainedCopy(GetBytes(CShort(oAlarm.FilTM)), 0, FileHex, i, 2)
                        ' FilTM is widened to Short to fill the two-byte slot, and ReadHexFile
                        ' narrows it back with CByte.
                        i += 2
                        k += 2

                        '4
                        Array.ConstrainedCopy(GetBytes(oAlarm.GetV1), 0, FileHex, i, 4)
                        ' ReadHexFile takes GetV1 back as the setpoint and GetV2 as the
                        ' Device-mode hysteresis of the alarm's own direction.
                        i += 4
                        k += 4

                        '4
                        Array.ConstrainedCopy(GetBytes(oAlarm.GetV2), 0, FileHex, i, 4)
                        i += 4
                        k += 4

                        '1
                        If oAlarm.OnRelayAlarm Then FileHex(i) = 1 Else FileHex(i) = 0
                        i += 1
                        k += 1

                        '3
                        Bytepartition = New Byte() {255, 255, 255}
                        Array.ConstrainedCopy(Bytepartition, 0, FileHex, i, 3)
                        i += 3
                        k += 3

                        sfsCfgHex.Write(FileHex, 0, 16)
                        Array.Clear(FileHex, 0, 128)
                        i = 0
                    Next
                End With
            Next

            ' Di alarm records follow in the same 16-byte shape: enable, a type byte of 0, FilTM,
            ' Setpoint at 4, a zero slot at 8, and a relay byte of 0.
            For Each oData In m_Dis
                With oData
                    'Dis(Alarm)
                    If .AlarmEnable Then FileHex(i) = 1 Else FileHex(i) = 0
                    i += 1
                    k += 1

                    '1
                    FileHex(i) = 0
                    i += 1
                    k += 1

                    '2
                    Array.ConstrainedCopy(GetBytes(CType(.FilTM, Short)), 0, FileHex, i, 2)
                    i += 2
                    k += 2

                    '4
                    Array.ConstrainedCopy(GetBytes(.Setpoint), 0, FileHex, i, 4)
                    i += 4
                    k += 4

                    '4
                    'remain bytes as Dead-band
                    Array.ConstrainedCopy(GetBytes(CDbl(0)), 0, FileHex, i, 4)
                    i += 4
                    k += 4

                    '1
                    FileHex(i) = CByte(0)
                    i += 1
                    k += 1

                    '3
                    Bytepartition = New Byte() {255, 255, 255}
                    Array.ConstrainedCopy(Bytepartition, 0, FileHex, i, 3)
                    i += 3
                    k += 3

                    sfsCfgHex.Write(FileHex, 0, 16)
                    Array.Clear(FileHex, 0, 128)
                    i = 0
                    'End Channel(Alarms)
                End With
            Next
            '#######################################################
            'End: Channel
            '###############################################################################################################

            'Start: DayList & TimeList
            '#######################################################################
            '###############################################################################################################

            '12
            Bytepartition = New Byte() {255, 255, 255, 255, 255, 255, 255, 255}
            ' With two alarms per Ai, the alarm records end at 2208. Then 96 bytes of 255 follow,
            ' which brings the next section to 2304.
            For cnt As Integer = 0 To 11
                Array.ConstrainedCopy(Bytepartition, 0, FileHex, i, 8)
                i += 8
                k += 8
            Next cnt
            sfsCfgHex.Write(FileHex, 0, 96)
            Array.Clear(FileHex, 0, 128)
            i = 0

            ' Each of the six records is ID 0, Enable 0, a two-byte zero timeout and eight fixed
            ' bytes, 12 bytes in all. ReadHexFile skips all 72 bytes.
            For cnt As Integer = 0 To 5
                'ID
                FileHex(i) = 0
                i += 1
                k += 1

                'Enable
                FileHex(i) = 0
                i += 1
                k += 1

                'TimeOut
                Array.ConstrainedCopy(GetBytes(CInt(0)), 0, FileHex, i, 2)
                i += 2
                k += 2

                '8
                Bytepartition = New Byte() {52, 66, 0, 0, 55, 63, 126, 251}
                Array.ConstrainedCopy(Bytepartition, 0, FileHex, i, 8)
                i += 8
                k += 8
            Next cnt
            '#######################################################################

            '#######################################################################
            Dim TmpList As clsTimeList
            'EnableTime
            '4
            Dim flage As UInteger
            ' Appointment enable mask, where list n sets bit n-1. Example: lists 1 and 3 enabled
            ' give 1 + 4 = 5. The single-pass outer loop only scopes the steps.
            For cnt As Integer = 0 To 0
                flage = CType(0, UInteger)
                For cnt1 As Integer = 1 To 24
                    TmpList = AppointLists(cnt1)
                    If TmpList.Enable Then
                        flage = flage Or CType(1 << (cnt1 - 1), UInteger)
                    End If
                Next

                Array.ConstrainedCopy(GetBytes(flage), 0, FileHex, i, 4)
                i += 4
                k += 4
            Next cnt

            '2
            Bytepartition = New Byte() {0, 0}
            ' Twenty-four two-byte zero slots and four 255s close the block: 72 + 4 + 48 + 4 =
            ' 128.
            For cnt As Integer = 1 To 24
                Array.ConstrainedCopy(Bytepartition, 0, FileHex, i, 2)
                i += 2
                k += 2
            Next cnt

            '4
            Bytepartition = New Byte() {255, 255, 255, 255}
            Array.ConstrainedCopy(Bytepartition, 0, FileHex, i, 4)
            i += 4
            k += 4

            sfsCfgHex.Write(FileHex, 0, 128)
            Array.Clear(FileHex, 0, 128)
            i = 0
            'End: DayList & TimeList
            '###############################################################################################################

            'Relay String
            '################################################################

            '12
            Array.ConstrainedCopy(GetBytes(Relay1On, 12), 0, FileHex, i, 12)
            ' Block at 2432: eight 16-byte command entries. Each entry is a 12-byte text, two
            ' single bytes and a two-byte value. The relay texts come first, then the monitor and
            ' upload texts, then the fixed RESET and CONFIG entries. The bytes after each text are
            ' fixed here, and ReadHexFile reads only the six variable texts.
            i += 12
            k += 12

            ' The two single bytes and the two-byte value differ per entry but never depend on the
            ' configuration.
            FileHex(i) = 1
            i += 1
            k += 1

            FileHex(i) = 1
            i += 1
            k += 1

            '2
            Array.ConstrainedCopy(GetBytes(CInt(0)), 2, FileHex, i, 2)
            i += 2
            k += 2

            '12
            Array.ConstrainedCopy(GetBytes(Relay1Off, 12), 0, FileHex, i, 12)
            i += 12
            k += 12

            FileHex(i) = 1
            i += 1
            k += 1

            FileHex(i) = 0
            i += 1
            k += 1

            '2
            Array.ConstrainedCopy(GetBytes(CInt(0)), 2, FileHex, i, 2)
            i += 2
            k += 2

            '12
            Array.ConstrainedCopy(GetBytes(Relay2On, 12), 0, FileHex, i, 12)
            i += 12
            k += 12

            FileHex(i) = 1
            i += 1
            k += 1

            FileHex(i) = 1
            i += 1
            k += 1

            '2
            Array.ConstrainedCopy(GetBytes(CInt(1)), 2, FileHex, i, 2)
            i += 2
            k += 2

            '12
            Array.ConstrainedCopy(GetBytes(Relay2Off, 12), 0, FileHex, i, 12)
            i += 12
            k += 12

            FileHex(i) = 1
            i += 1
            k += 1

            FileHex(i) = 0
            i += 1
            k += 1

            '2
            Array.ConstrainedCopy(GetBytes(CInt(1)), 2, FileHex, i, 2)
            i += 2
            k += 2


            '12
            Array.ConstrainedCopy(GetBytes(MonitorData, 12), 0, FileHex, i, 12)
            i += 12
            k += 12

            FileHex(i) = 0
            i += 1
            k += 1

            FileHex(i) = 0
            i += 1
            k += 1

            '2
            Array.ConstrainedCopy(GetBytes(CInt(0)), 2, FileHex, i, 2)
            i += 2
            k += 2
            '12
            Array.ConstrainedCopy(GetBytes(UploadData, 12), 0, FileHex, i, 12)
            i += 12
            k += 12

            FileHex(i) = 2
            i += 1
            k += 1

            FileHex(i) = 0
            i += 1
            k += 1

            '2
            Array.ConstrainedCopy(GetBytes(CInt(8)), 2, FileHex, i, 2)
            i += 2
            k += 2

            '12
            Array.ConstrainedCopy(GetBytes("RESET", 12), 0, FileHex, i, 12)
            i += 12
            k += 12

            FileHex(i) = 2
            i += 1
            k += 1

            FileHex(i) = 0
            i += 1
            k += 1

            '2
            Array.ConstrainedCopy(GetBytes(CInt(1)), 2, FileHex, i, 2)
            i += 2
            k += 2

            '12
            Array.ConstrainedCopy(GetBytes("CONFIG", 12), 0, FileHex, i, 12)
            i += 12
            k += 12

            FileHex(i) = 2
            i += 1
            k += 1

            FileHex(i) = 0
            i += 1
            k += 1

            '2
            Array.ConstrainedCopy(GetBytes(CInt(2)), 2, FileHex, i, 2)
            i += 2
            k += 2

            '#######################################################################
            sfsCfgHex.Write(FileHex, 0, 128)
            Array.Clear(FileHex, 0, 128)
            i = 0

            ' All sixteen numbers, 16 bytes each from offset 2560, read through the default
            ' property Me(cnt).
            For cnt As Integer = 0 To 15
                '16
                Array.ConstrainedCopy(GetBytes(Me(cnt), 16), 0, FileHex, i, 16)
                i += 16
                k += 16
                sfsCfgHex.Write(FileHex, 0, 16)
                Array.Clear(FileHex, 0, 128)
                i = 0
                'End: All phone number
                'End: Call
            Next

            'Alarms Msg
            '########################################################################
            For Each oAi In m_Ais
                ' Alarm messages from offset 2816: 128 bytes per Ai hold the MsgArm texts of
                ' alarms 1 and 2, then 64 bytes of MsgHi per Di.
                With oAi
                    '64
                    Array.ConstrainedCopy(GetBytes(oAi(1).MsgArm, 64), 0, FileHex, i, 64)
                    i += 64
                    k += 64

                    '64
                    Array.ConstrainedCopy(GetBytes(oAi(2).MsgArm, 64), 0, FileHex, i, 64)
                    i += 64
                    k += 64

                    sfsCfgHex.Write(FileHex, 0, 128)
                    Array.Clear(FileHex, 0, 128)
                    i = 0
                End With
            Next

            For Each oData In m_Dis
                With oData
                    Array.ConstrainedCopy(GetBytes(.MsgHi, 64), 0, FileHex, i, 64)
                    i += 64
                    k += 64
                    sfsCfgHex.Write(FileHex, 0, 64)
                    Array.Clear(FileHex, 0, 128)
                    i = 0
                End With
            Next
            'End Msg Arn
            '########################################################################

            '########################################################################
            'Remain bytes
            '8
            Bytepartition = New Byte() {255, 255, 255, 255, 255, 255, 255, 255}
            ' Six 64-byte runs of 255 fill offsets 3456 to 3839.
            For cnt As Integer = 0 To 5
                For cnt1 As Integer = 0 To 7
                    Array.ConstrainedCopy(Bytepartition, 0, FileHex, i, 8)
                    i += 8
                    k += 8
                Next
                sfsCfgHex.Write(FileHex, 0, 64)
                Array.Clear(FileHex, 0, 128)
                i = 0
            Next

            '16 bytes per one phone number
            For cnt As Integer = 0 To 15
                ' The sixteen numbers are written a second time, at offsets 3840 to 4095.
                ' ReadHexFile skips this copy.
                Array.ConstrainedCopy(GetBytes(Me(cnt), 16), 0, FileHex, i, 16)
                i += 16
                k += 16
                sfsCfgHex.Write(FileHex, 0, 16)
                Array.Clear(FileHex, 0, 128)
                i = 0
            Next

            'Start: Upload
            '########################################################################
            '1
            FileHex(i) = CByte(UploadMode(enmAccessMode.Module_))
            ' The block at 4096 opens with the upload mode in Module_ form, one more than the
            ' stored value. Example: Interval (1) is written as 2.
            i += 1
            k += 1

            'Upload days
            '1
            Dim DayFlag As Byte
            Dim DayOrder As Integer
            ' Day mask byte. Example: lists of Order 7 and Order 1 enabled give DayFlag 1 + 2 = 3.
            For cnt As Integer = 0 To 0
                DayFlag = 0
                DayOrder = 0
                For Each oDay As clsDayList In DayLists
                    If oDay.Enable Then
                        DayOrder = CInt(IIf(oDay.Order = 7, 0, oDay.Order))
                        DayFlag = CByte(DayFlag Or 1 << DayOrder)
                    End If
                Next
                FileHex(i) = DayFlag
                i += 1
                k += 1
            Next cnt

            '2
            Bytepartition = New Byte() {255, 255}
            Array.ConstrainedCopy(Bytepartition, 0, FileHex, i, 2)
            i += 2
            k += 2

            '4
            Array.ConstrainedCopy(GetBytes(UploadInv), 0, FileHex, i, 4)
            ' UploadInv sits at offset 4 and the UploadEnable mask at 8. The mask carries only
            ' channels whose type allows upload.
            i += 4
            k += 4

            '4
            Array.ConstrainedCopy(GetBytes(UploadEnable), 0, FileHex, i, 4)
            i += 4
            k += 4

            'Upload times enable (Sunday first)
            '2
            Dim TimeFlag As UShort
            Dim DayIndex, TimeIndex As Integer
            ' Seven two-byte time masks from offset 12: cnt 1 takes DayLists(7), and cnt 2 to 7
            ' take DayLists(1) to (6). Time list n of a day sets bit n-1. Example: the first and
            ' third lists enabled give 5.
            For cnt As Integer = 1 To 7
                TimeFlag = 0
                DayIndex = 0
                TimeIndex = 0
                DayIndex = CInt(IIf(cnt = 1, 7, cnt - 1))
                Dim oDayList As clsDayList = DayLists(DayIndex)
                For Each oTime As clsTimeList In oDayList.TimeLists
                    With oTime
                        If .Enable Then
                            TimeFlag = CUShort(TimeFlag Or 1 << TimeIndex)
                        End If
                        TimeIndex += 1
                    End With
                Next
                Array.ConstrainedCopy(GetBytes(TimeFlag), 0, FileHex, i, 2)
                i += 2
                k += 2
            Next cnt

            '2
            Bytepartition = New Byte() {255, 255}
            Array.ConstrainedCopy(Bytepartition, 0, FileHex, i, 2)
            i += 2
            k += 2

            ' Only the 28 header bytes go out here: 1 + 1 + 2 + 4 + 4 + 14 + 2.
            sfsCfgHex.Write(FileHex, 0, 28)
            Array.Clear(FileHex, 0, 128)
            i = 0

            'Upload times (Sunday first)
            '4
            Dim TimeValue As UInteger
            ' Each day's times go into one 64-byte record, four bytes per time list, packed as
            ' hours shifted left 12, minutes shifted left 6, plus seconds. Example: 13:45:30 gives
            ' 13 × 4096 + 45 × 64 + 30 = 56158.
            For cnt As Integer = 1 To 7
                DayIndex = CInt(IIf(cnt = 1, 7, cnt - 1))
                Dim oDayList As clsDayList = DayLists(DayIndex)
                For Each oTime As clsTimeList In oDayList.TimeLists
                    With oTime
                        TimeValue = 0
                        TimeValue += .Time.TimeOfDay.Hours << 12
                        TimeValue += .Time.TimeOfDay.Minutes << 6
                        TimeValue += .Time.TimeOfDay.Seconds
                        Array.ConstrainedCopy(GetBytes(TimeValue), 0, FileHex, i, 4)
                        i += 4
                        k += 4
                    End With
                Next
                ' All 64 bytes are written for each day. Slots beyond the day's last time list
                ' stay zero from the clear.
                sfsCfgHex.Write(FileHex, 0, 64)
                Array.Clear(FileHex, 0, 128)
                i = 0
            Next cnt

            '4
            Bytepartition = New Byte() {255, 255, 255, 255}
            ' Nine runs of 255 make 36 bytes, which ends the upload section at 4096 + 28 + 448 +
            ' 36 = 4608.
            For cnt As Integer = 0 To 8
                Array.ConstrainedCopy(Bytepartition, 0, FileHex, i, 4)
                i += 4
                k += 4
            Next cnt
            sfsCfgHex.Write(FileHex, 0, 36)
            Array.Clear(FileHex, 0, 128)
            i = 0
            'End: Upload
            '########################################################################

            'Start: Record
            '########################################################################
            'Appointment days
            '1
            Dim AppointFlag As Byte
            Dim BitIndex As Integer
            ' Block at 4608. Byte 0 holds the appointment days, AppointDays(0) as bit 0 up to
            ' AppointDays(6) as bit 6. Adding a bit acts like Or here because each bit is added at
            ' most once.
            For cnt As Integer = 0 To 0
                BitIndex = 0
                AppointFlag = 0
                For Each DayEnable As Boolean In AppointDays
                    If DayEnable Then
                        AppointFlag = CByte(AppointFlag + (1 << BitIndex))
                    End If
                    BitIndex += 1
                Next
                FileHex(i) = AppointFlag
                i += 1
                k += 1
            Next cnt

            '1
            FileHex(i) = 127
            ' Bytes 1 and 2 hold a fixed 127 each and are not read back.
            i += 1
            k += 1

            '1
            FileHex(i) = 127
            i += 1
            k += 1

            'Scheduler lists enable
            '1
            Dim RecFlag As Byte
            ' Byte 3 holds the RecLists(1) to (7) enable flags as bits 0 to 6.
            For cnt As Integer = 0 To 0
                RecFlag = 0
                For cnt1 As Integer = 0 To 6
                    If RecLists(cnt1 + 1).Enable Then
                        RecFlag = CByte(RecFlag + (1 << cnt1))
                    End If
                Next
                FileHex(i) = RecFlag
                i += 1
                k += 1
            Next cnt

            '1
            FileHex(i) = CByte(RecMode)
            i += 1
            k += 1

            '1
            FileHex(i) = CByte(RecordEnable)
            ' Byte 5 is the channel type mask from RecordEnable. Its eight bits fit in a byte, and
            ' ReadHexFile takes the types from this byte at offset 4613.
            i += 1
            k += 1

            '2
            Bytepartition = New Byte() {255, 255}
            Array.ConstrainedCopy(Bytepartition, 0, FileHex, i, 2)
            i += 2
            k += 2

            '4
            Array.ConstrainedCopy(GetBytes(RecordInv(enmPropertyType.Device)), 0, FileHex, i, 4)
            ' RecordInv in seconds goes at 8 and the device averaging value at 12. Example: 60
            ' seconds with an averaging count of 4 writes 60 and 15.
            i += 4
            k += 4

            '4
            Array.ConstrainedCopy(GetBytes(AvrgMeasure(enmPropertyType.Device)), 0, FileHex, i, 4)
            i += 4
            k += 4

            'Start times
            For cnt As Integer = 1 To 7
                ' Seven start times at 16 to 43, the continuous time at 44, and seven stop times
                ' at 48 to 75, all packed like the upload times.
                Dim oRec As clsRecList = RecLists(cnt)
                With oRec
                    TimeValue = 0
                    TimeValue += .StartTime.TimeOfDay.Hours << 12
                    TimeValue += .StartTime.TimeOfDay.Minutes << 6
                    TimeValue += .StartTime.TimeOfDay.Seconds
                    Array.ConstrainedCopy(GetBytes(TimeValue), 0, FileHex, i, 4)
                    i += 4
                    k += 4
                End With
            Next cnt

            'Continuous time
            For cnt As Integer = 0 To 0
                TimeValue = 0
                TimeValue += ContinuousTime.TimeOfDay.Hours << 12
                TimeValue += ContinuousTime.TimeOfDay.Minutes << 6
                TimeValue += ContinuousTime.TimeOfDay.Seconds
                Array.ConstrainedCopy(GetBytes(TimeValue), 0, FileHex, i, 4)
                i += 4
                k += 4
            Next cnt

            'Stop times
            For cnt As Integer = 1 To 7
                Dim oRec As clsRecList = RecLists(cnt)
                With oRec
                    TimeValue = 0
                    TimeValue += .StopTime.TimeOfDay.Hours << 12
                    TimeValue += .StopTime.TimeOfDay.Minutes << 6
                    TimeValue += .StopTime.TimeOfDay.Seconds
                    Array.ConstrainedCopy(GetBytes(TimeValue), 0, FileHex, i, 4)
                    i += 4
                    k += 4
                End With
            Next cnt

            '23:59:59
            For cnt As Integer = 0 To 0
                ' A fixed 23:59:59 goes at offset 76: 23 × 4096 + 59 × 64 + 59 = 98043. Six 8-byte
                ' runs of 255 then finish the block.
                TimeValue = 0
                TimeValue += 23 << 12
                TimeValue += 59 << 6
                TimeValue += 59
                Array.ConstrainedCopy(GetBytes(TimeValue), 0, FileHex, i, 4)
                i += 4
                k += 4
            Next cnt

            '8
            Bytepartition = New Byte() {255, 255, 255, 255, 255, 255, 255, 255}
            For cnt As Integer = 0 To 5
                Array.ConstrainedCopy(Bytepartition, 0, FileHex, i, 8)
                i += 8
                k += 8
            Next cnt
            sfsCfgHex.Write(FileHex, 0, 128)
            Array.Clear(FileHex, 0, 128)
            i = 0
            'End: Record
            '########################################################################

            'Normal Msg
            '########################################################################
            For Each oAi In m_Ais
                ' Normal messages from 4736, in the same shape as the alarm messages: 128 bytes
                ' per Ai for MsgNor of alarms 1 and 2, then 64 bytes of MsgLow per Di.
                With oAi
                    '64
                    Array.ConstrainedCopy(GetBytes(oAi(1).MsgNor, 64), 0, FileHex, i, 64)
                    i += 64
                    k += 64

                    '64
                    Array.ConstrainedCopy(GetBytes(oAi(2).MsgNor, 64), 0, FileHex, i, 64)
                    i += 64
                    k += 64

                    sfsCfgHex.Write(FileHex, 0, 128)
                    Array.Clear(FileHex, 0, 128)
                    i = 0
                End With
            Next

            For Each oData In m_Dis
                With oData
                    Array.ConstrainedCopy(GetBytes(.MsgLow, 64), 0, FileHex, i, 64)
                    i += 64
                    k += 64
                    sfsCfgHex.Write(FileHex, 0, 64)
                    Array.Clear(FileHex, 0, 128)
                    i = 0
                End With
            Next
            'End Normal Msg
            '########################################################################

            For Each oData In m_Dis
                ' Totals from 5376: each Di gets a 16-byte name, the TotalCtrl byte and 47 bytes
                ' of 255. Both Di share the buffer without resetting i, so one 128-byte write
                ' carries the two records.
                With oData
                    Array.ConstrainedCopy(GetBytes(.TotalName, 16), 0, FileHex, i, 16)
                    i += 16
                    k += 16

                    If .TotalCtrl Then FileHex(i) = 1 Else FileHex(i) = 0
                    i += 1
                    k += 1

                    Bytepartition = New Byte() {255, 255, 255, 255, 255, 255, 255}
                    Array.ConstrainedCopy(Bytepartition, 0, FileHex, i, 7)
                    i += 7
                    k += 7

                    '8
                    Bytepartition = New Byte() {255, 255, 255, 255, 255, 255, 255, 255}
                    For cnt As Integer = 1 To 5
                        Array.ConstrainedCopy(Bytepartition, 0, FileHex, i, 8)
                        i += 8
                        k += 8
                    Next cnt
                End With
            Next

            sfsCfgHex.Write(FileHex, 0, 128)
            Array.Clear(FileHex, 0, 128)
            i = 0

            '8
            Bytepartition = New Byte() {255, 255, 255, 255, 255, 255, 255, 255}
            ' Twenty-one blocks of 255 end the image. With two alarms per Ai, the total is 8192
            ' bytes.
            For cnt As Integer = 1 To 21
                For cnt1 As Integer = 0 To 15
                    Array.ConstrainedCopy(Bytepartition, 0, FileHex, i, 8)
                    i += 8
                    k += 8
                Next

                sfsCfgHex.Write(FileHex, 0, 128)
                Array.Clear(FileHex, 0, 128)
                i = 0
            Next
            '########################################################################
            sfsCfgHex.Close()
            Return True
        Catch ex As Exception
            ' The stream is closed on failure too, and the partly written file stays on disk.
            If sfsCfgHex IsNot Nothing Then sfsCfgHex.Close()
            Return False
        End Try
        '###############################################################################################################
    End Function

    ''' <summary>
    ''' Reads back the image that SaveHexFile writes, field by field at the same offsets; the fixed
    ''' texts and fill are skipped. Fields the image does not hold (the alarm setpoint of the
    ''' unused direction, the stop days) keep their values. The channel types are taken from the
    ''' record block's RecordEnable mask, as InputEnable reads it. Returns False when the first
    ''' block does not carry the model text SaveHexFile writes, or on any exception (a short file).
    ''' </summary>
    Public Function ReadHexFile(ByVal FileName As String) As Boolean
        ' Packed times are unpacked by ToTime on the base date. Example: 56158 has 56158 >> 12 =
        ' 13 hours, (56158 >> 6) And 63 = 45 minutes and 56158 And 63 = 30 seconds.
        Dim FileHex() As Byte
        Dim i As Integer
        Dim dtBase As Date = #1/1/2009#
        ' Packed time: hours shifted left 12, minutes shifted left 6, plus seconds.
        Dim ToTime = Function(TimeValue As UInteger) dtBase + New TimeSpan(CInt(TimeValue >> 12), CInt((TimeValue >> 6) And 63), CInt(TimeValue And 63))

        Try
            ' The whole file is read at once, and every field below is taken by its absolute
            ' offset in this array.
            FileHex = File.ReadAllBytes(FileName)

            'Start: Model & Type
            '############################################################
            If ToStr(FileHex, 0, 16) <> "CL27 GPRS" Then Return False
            ' The serial number sits at 24, after the 16-byte model and the 8-byte version. The
            ' version text is not read.
            SerialNumber = ToStr(FileHex, 24, 4)
            i = 128

            'Start: 3G tele section
            '############################################################
            DialNumber = ToStr(FileHex, i, 16)
            UserName = ToStr(FileHex, i + 16, 16)
            Password = ToStr(FileHex, i + 32, 16)
            LocalHost = ToStr(FileHex, i + 48, 16)
            ' Skip and Take build a new four-byte array, which the IPBytArr setter accepts because
            ' its length is 4.
            LocalIPBytArr = FileHex.Skip(i + 64).Take(4).ToArray
            GatewayIPBytArr = FileHex.Skip(i + 68).Take(4).ToArray
            SubnetIPBytArr = FileHex.Skip(i + 72).Take(4).ToArray
            PriDnsIPBytArr = FileHex.Skip(i + 76).Take(4).ToArray
            SecDnsIPBytArr = FileHex.Skip(i + 80).Take(4).ToArray
            ' 1 is DNS_Name and 0 is IP, the reverse of the enum's numbering.
            If FileHex(i + 84) = 1 Then ConnectType = enmConnectType.DNS_Name Else ConnectType = enmConnectType.IP

            'Start: Server_Info (first port and address of the four)
            RemotePort = ToUInt16(FileHex, i + 92)
            RemoteIPBytArr = FileHex.Skip(i + 100).Take(4).ToArray
            ' The counter calibration block that follows is all zero.
            i = 384

            'Start: Channel
            '############################################################
            For Each oData As clsDi In m_Dis
                ' Di records at 384 and 448 use the offsets SaveHexFile wrote. Adding 64 to i
                ' skips the 255 fill.
                With oData
                    .Name = ToStr(FileHex, i, 16)
                    .Unit = ToStr(FileHex, i + 16, 12)
                    .Point = FileHex(i + 28)
                    .Type = CType(FileHex(i + 29), clsDi.enmDiType)
                    ' True only for the byte 1; SaveHexFile writes 1 or 0.
                    .RecordEnable = (FileHex(i + 30) = 1)
                    .Multiply = ToSng(FileHex, i + 32)
                End With
                i += 64
            Next

            For Each oAi As clsAi In m_Ais
                With oAi
                    .Name = ToStr(FileHex, i, 16)
                    .Unit = ToStr(FileHex, i + 16, 12)
                    .Point = FileHex(i + 28)
                    ' AiType takes the raw byte at 29. Type is then set from the type mask through
                    ' InputEnable.
                    .AiType = FileHex(i + 29)
                    .RecordEnable = (FileHex(i + 30) = 1)
                    .MaxIn = ToSng(FileHex, i + 32)
                    .MinIn = ToSng(FileHex, i + 36)
                    ' The scales go before the alarms' setpoints, which are checked against them.
                    .MaxScale = ToSng(FileHex, i + 40)
                    .MinScale = ToSng(FileHex, i + 44)
                    .RTer = ToSng(FileHex, i + 48)
                    .Span = ToSng(FileHex, i + 52)
                    .Zero = ToSng(FileHex, i + 56)
                    .Bias = ToSng(FileHex, i + 60)
                End With
                i += 64
            Next
            ' The types live in the RecordEnable byte of the record block (offset 4608 + 5). They
            ' are set here because UploadEnable below keeps only channels of a used type.
            InputEnable = FileHex(4613)
            ' A block of 0xFF, then the second AI table.
            i += 128

            For Each oAi As clsAi In m_Ais
                With oAi
                    ' Second Ai table at 896, 32 bytes per channel. The fill after Attend is
                    ' skipped.
                    .CurrExecute = ToSng(FileHex, i)
                    .ResOffset = ToSng(FileHex, i + 4)
                    .Attend = ToSng(FileHex, i + 8)
                End With
                i += 32
            Next

            'Zero & Span
            Zero100mV = ToSng(FileHex, i)
            ' i is 1024 here: the zero values occupy 0 to 15 and the span values 16 to 31.
            Zero500mV = ToSng(FileHex, i + 4)
            Zero1Volt = ToSng(FileHex, i + 8)
            Zero2Volt = ToSng(FileHex, i + 12)
            Span100mV = ToSng(FileHex, i + 16)
            Span500mV = ToSng(FileHex, i + 20)
            Span1Volt = ToSng(FileHex, i + 24)
            Span2Volt = ToSng(FileHex, i + 28)
            ' Then two blocks of 0xFF.
            i += 3 * 128

            'Start String
            AccessPointName = ToStr(FileHex, i, 32)
            ' Strings block at 1408. Each text passes through its setter, so AutoName keeps only 0
            ' or 1.
            TableName = ToStr(FileHex, i + 32, 32)
            GroupName = ToStr(FileHex, i + 64, 32)
            GroupKey = ToStr(FileHex, i + 96, 16)
            AutoName = FileHex(i + 112)
            SMSPassword = ToStr(FileHex, i + 116, 12)
            ' Then a reserved block.
            i += 2 * 128

            'Start: Path
            Path = ToStr(FileHex, i, 64)
            ' Path block at 1664. The text setters cut path and device name to their slot widths.
            DeviceName = ToStr(FileHex, i + 64, 32)
            TagNumber1 = FileHex(i + 96)
            TagNumber2 = FileHex(i + 97)
            TagNumber3 = FileHex(i + 98)
            TagNumber4 = FileHex(i + 99)
            TagNumber5 = FileHex(i + 100)
            TagNumber6 = FileHex(i + 101)
            TagNumber7 = FileHex(i + 102)
            TagNumber8 = FileHex(i + 103)
            ' MaxUpload goes through its setter, so a 0 in the image shows a message box and keeps
            ' the old value.
            MaxUpload = ToUInt32(FileHex, i + 104)
            GetMsgEnable = FileHex(i + 112)
            i += 128

            'String(MonitorData, .....): the first of the four equal slots
            LogFileServer = ToStr(FileHex, i, 32)
            i += 128

            'Start String: Name
            HostName = ToStr(FileHex, i, 32)
            i += 128

            'Start Channel(Alarms)
            ' The image holds the setpoint and release value of the alarm's own direction only.
            ' The setpoint goes first, because the release value is taken from it.
            For Each oAi As clsAi In m_Ais
                ' Alarm records from 2048. Walking oAi.Alarm in the same order as SaveHexFile
                ' keeps each 16-byte record with its own alarm.
                For Each oAlarm As clsAlarm In oAi.Alarm
                    With oAlarm
                        .AlarmEnable = (FileHex(i) = 1)
                        .ArmType = CType(FileHex(i + 1), clsAlarm.enmArmType)
                        ' The two-byte FilTM is narrowed with CByte, which raises an exception
                        ' above 255 and ends the read.
                        .FilTM = CByte(ToUInt16(FileHex, i + 2))
                        If .ArmType = clsAlarm.enmArmType.High Then
                            .SetpointHi = ToSng(FileHex, i + 4)
                            .HysterHi(clsAlarm.enmHysMode.Device) = ToSng(FileHex, i + 8)
                        Else
                            .SetpointLow = ToSng(FileHex, i + 4)
                            .HysterLow(clsAlarm.enmHysMode.Device) = ToSng(FileHex, i + 8)
                        End If
                        .OnRelayAlarm = (FileHex(i + 12) = 1)
                    End With
                    i += 16
                Next
            Next

            ' Di alarm records follow the Ai ones. Byte 1, the zero slot and the relay byte are
            ' skipped.
            For Each oData As clsDi In m_Dis
                With oData
                    .AlarmEnable = (FileHex(i) = 1)
                    .FilTM = CByte(ToUInt16(FileHex, i + 2))
                    .Setpoint = ToSng(FileHex, i + 4)
                End With
                i += 16
            Next

            'Start: DayList & TimeList
            ' 96 bytes of 0xFF and six fixed 12-byte records precede the appointment mask.
            i += 96 + 72
            ' With two alarms per Ai, the appointment mask is at 2376. Bit n-1 enables list n;
            ' example: 5 enables lists 1 and 3 and disables the rest.
            Dim flage As UInteger = ToUInt32(FileHex, i)
            For cnt1 As Integer = 1 To 24
                AppointLists(cnt1).Enable = ((flage And CType(1 << (cnt1 - 1), UInteger)) <> 0)
            Next
            ' 56 is the four-byte mask plus 48 bytes of zero slots plus four 255s, which lands on
            ' the command block at 2432.
            i += 56

            'Relay String
            Relay1On = ToStr(FileHex, i, 12)
            ' Each command entry is 16 bytes, so the texts start at 0, 16, 32, 48, 64 and 80. The
            ' RESET and CONFIG entries and the fixed bytes are skipped.
            Relay1Off = ToStr(FileHex, i + 16, 12)
            Relay2On = ToStr(FileHex, i + 32, 12)
            Relay2Off = ToStr(FileHex, i + 48, 12)
            MonitorData = ToStr(FileHex, i + 64, 12)
            UploadData = ToStr(FileHex, i + 80, 12)
            i += 128

            'All phone numbers
            For cnt As Integer = 0 To 15
                ' Through the default property, so a number longer than 15 characters shows a
                ' message box and the slot keeps its value.
                Me(cnt) = ToStr(FileHex, i, 16)
                i += 16
            Next

            'Alarms Msg
            For Each oAi As clsAi In m_Ais
                oAi(1).MsgArm = ToStr(FileHex, i, 64)
                oAi(2).MsgArm = ToStr(FileHex, i + 64, 64)
                i += 128
            Next
            For Each oData As clsDi In m_Dis
                oData.MsgHi = ToStr(FileHex, i, 64)
                i += 64
            Next
            ' Six 64-byte fill records and the second copy of the numbers.
            i += 6 * 64 + 16 * 16

            'Start: Upload
            UploadMode(enmAccessMode.Module_) = CType(FileHex(i), enmUploadMode)
            ' A day with Order 7 is bit 0, any other Order n is bit n.
            For Each oDay As clsDayList In DayLists
                ' Example: a day byte of 3 enables the lists of Order 7 and Order 1 and disables
                ' the other five.
                oDay.Enable = ((FileHex(i + 1) And (1 << CInt(IIf(oDay.Order = 7, 0, oDay.Order)))) <> 0)
            Next
            ' Interval at 4 and mask at 8 of the upload block, which starts at 4096 when each Ai
            ' has two alarms.
            UploadInv = ToUInt32(FileHex, i + 4)
            UploadEnable = ToUInt32(FileHex, i + 8)

            ' Days go Sunday first: cnt = 1 is DayLists(7), cnt = 2 to 7 are DayLists(1) to (6).
            Dim DayIndex, TimeIndex As Integer
            For cnt As Integer = 1 To 7
                DayIndex = CInt(IIf(cnt = 1, 7, cnt - 1))
                ' Time masks start at 12 and time records at 28, 64 bytes per day. Example: cnt 3
                ' reads its mask at i + 16 and its times from i + 156.
                Dim TimeFlag As UShort = ToUInt16(FileHex, i + 12 + (cnt - 1) * 2)
                Dim TimeStart As Integer = i + 28 + (cnt - 1) * 64
                TimeIndex = 0
                For Each oTime As clsTimeList In DayLists(DayIndex).TimeLists
                    oTime.Enable = ((TimeFlag And (1 << TimeIndex)) <> 0)
                    ' Each time list takes four bytes in list order, matching the bit it takes in
                    ' TimeFlag.
                    oTime.Time = ToTime(ToUInt32(FileHex, TimeStart + TimeIndex * 4))
                    TimeIndex += 1
                Next
            Next
            ' 28-byte header, 7 × 64 times, 36 bytes of fill.
            i += 28 + 7 * 64 + 36

            'Start: Record
            For BitIndex As Integer = 0 To 6
                ' Byte 0 holds the appointment days; bytes 1 and 2 are fixed and skipped; byte 3
                ' holds the record window flags.
                AppointDays(BitIndex) = ((FileHex(i) And (1 << BitIndex)) <> 0)
            Next
            For cnt1 As Integer = 0 To 6
                RecLists(cnt1 + 1).Enable = ((FileHex(i + 3) And (1 << cnt1)) <> 0)
            Next
            ' The RecMode setter refuses bytes above 2 with a message box.
            RecMode = CType(FileHex(i + 4), enmRecMode)
            ' RecordInv goes first: the device's averaging value is divided into it.
            RecordInv(enmPropertyType.Device) = ToUInt32(FileHex, i + 8)
            ' Example: 60 and 15 restore an averaging count of 60 / 15 = 4. A 0 here makes the
            ' division overflow, and the setter shows a message box instead of storing.
            AvrgMeasure(enmPropertyType.Device) = ToUInt32(FileHex, i + 12)
            For cnt As Integer = 1 To 7
                ' Start time n is at 16 + 4(n-1) and stop time n at 48 + 4(n-1). The continuous
                ' time sits between them at 44, and the fixed 23:59:59 at 76 is not read.
                RecLists(cnt).StartTime = ToTime(ToUInt32(FileHex, i + 16 + (cnt - 1) * 4))
                RecLists(cnt).StopTime = ToTime(ToUInt32(FileHex, i + 48 + (cnt - 1) * 4))
            Next
            ContinuousTime = ToTime(ToUInt32(FileHex, i + 44))
            i += 128

            'Normal Msg
            For Each oAi As clsAi In m_Ais
                ' Normal messages at 4736: 128 bytes per Ai, then 64 bytes of MsgLow per Di.
                oAi(1).MsgNor = ToStr(FileHex, i, 64)
                oAi(2).MsgNor = ToStr(FileHex, i + 64, 64)
                i += 128
            Next
            For Each oData As clsDi In m_Dis
                oData.MsgLow = ToStr(FileHex, i, 64)
                i += 64
            Next

            'Totals
            For Each oData As clsDi In m_Dis
                ' Totals at 5376, 64 bytes per Di: the name, then the TotalCtrl byte at 16.
                oData.TotalName = ToStr(FileHex, i, 16)
                oData.TotalCtrl = (FileHex(i + 16) = 1)
                i += 64
            Next
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
#End Region

#Region "Save file XML."
    ''' <summary>
    ''' Writes the configuration as indented UTF-8 XML under one root element, with a header holding
    ''' the model, the file type and a format version. Sections follow the order OpenFileCfg reads.
    ''' Each repeated item carries a BaseName attribute that OpenFileCfg uses to match it to its
    ''' object. The inner Finally closes the writer whether or not writing succeeded; the outer
    ''' Catch covers a writer that could not be created.
    ''' </summary>
    Public Function SaveFileCfg(ByVal FileName As String) As Boolean
        Dim cfg As clsDataCfgV2_0_0 = Me
        Try
            xtw1 = New Xml.XmlTextWriter(FileName, System.Text.Encoding.UTF8)
            Try
                xtw1.Formatting = Xml.Formatting.Indented     'Format Xml file
                xtw1.Indentation = 4
                ' WriteStartDocument(True) writes the XML declaration with standalone set to yes.
                xtw1.WriteStartDocument(True)
                'write root
                xtw1.WriteStartElement("ZALDEDOR")
                '==============================================================================================
                'Header File
                xtw1.WriteStartElement("HeaderFile")
                ' Model and FileType are the two header values OpenFileCfg checks before reading
                ' anything else. Version is written but not checked.
                AddXmlNode("Model", Model)
                AddXmlNode("FileType", "FileConfig")
                AddXmlNode("Version", "1.1")
                xtw1.WriteEndElement()

                '==============================================================================================
                'Host_and_Input_Type
                xtw1.WriteStartElement("Host_and_Input_Type")
                AddXmlNode("HostName", cfg.HostName)
                ' RemoteIP is the dotted text form of the four bytes, parsed back by the RemoteIP
                ' setter.
                AddXmlNode("RemoteIP", cfg.RemoteIP)
                AddXmlNode("RemotePort", cfg.RemotePort.ToString)
                ' Enums are written by member name so that Enum.Parse can read them back.
                AddXmlNode("ConnectType", cfg.ConnectType.ToString)
                xtw1.WriteEndElement()

                '==============================================================================================
                'DataBase Identify
                xtw1.WriteStartElement("DataBase")
                AddXmlNode("DeviceName", cfg.DeviceName)
                AddXmlNode("TagNumber1", cfg.TagNumber1.ToString)
                AddXmlNode("TagNumber2", cfg.TagNumber2.ToString)
                AddXmlNode("TagNumber3", cfg.TagNumber3.ToString)
                AddXmlNode("TagNumber4", cfg.TagNumber4.ToString)
                AddXmlNode("TagNumber5", cfg.TagNumber5.ToString)
                AddXmlNode("TagNumber6", cfg.TagNumber6.ToString)
                AddXmlNode("TagNumber7", cfg.TagNumber7.ToString)
                AddXmlNode("TagNumber8", cfg.TagNumber8.ToString)
                AddXmlNode("GetMsgEn", cfg.GetMsgEnable.ToString)

                AddXmlNode("GroupName", cfg.GroupName)
                AddXmlNode("GroupKey", cfg.GroupKey)
                AddXmlNode("TableName", cfg.TableName)
                AddXmlNode("AutoName", cfg.AutoName.ToString)

                AddXmlNode("OnRelay1", cfg.Relay1On.ToString)
                AddXmlNode("OffRelay1", cfg.Relay1Off.ToString)

                AddXmlNode("OnRelay2", cfg.Relay2On.ToString)
                AddXmlNode("OffRelay2", cfg.Relay2Off.ToString)

                AddXmlNode("MonitorData", cfg.MonitorData.ToString)
                AddXmlNode("UploadData", cfg.UploadData.ToString)
                AddXmlNode("SMSPassword", cfg.SMSPassword.ToString)
                xtw1.WriteEndElement()

                '==============================================================================================
                'Recipient Number
                xtw1.WriteStartElement("RecipientNumber")
                For cnt As Integer = 0 To 15
                    ' Tel1 to Tel16 hold slots 0 to 15.
                    AddXmlNode("Tel" & (cnt + 1).ToString, cfg.Tels(cnt))
                Next cnt
                xtw1.WriteEndElement()

                '==============================================================================================
                'Path_of_server
                xtw1.WriteStartElement("Path_of_server")
                AddXmlNode("Path", cfg.Path)
                xtw1.WriteEndElement()

                '==============================================================================================
                'FileLogger_of_server
                xtw1.WriteStartElement("FileLogger_of_server")
                AddXmlNode("FileLogger", cfg.LogFileServer)
                AddXmlNode("AccessPoint", cfg.AccessPointName)
                AddXmlNode("UserName", cfg.UserName)
                AddXmlNode("Password", cfg.Password)
                xtw1.WriteEndElement()

                '==============================================================================================
                'Ai & Alarm
                xtw1.WriteStartElement("Ais")
                For Each oAi As clsAi In cfg.Ais
                    With oAi
                        xtw1.WriteStartElement("Ai")
                        ' OpenFileCfg's XPath predicate matches this attribute to find the element
                        ' again.
                        xtw1.WriteAttributeString(Nothing, "BaseName", Nothing, .BaseName)
                        AddXmlNode("Name", .Name)
                        AddXmlNode("Unit", .Unit)
                        AddXmlNode("Point", .Point.ToString)
                        AddXmlNode("Type", .Type.ToString)
                        AddXmlNode("MaxScale", .MaxScale.ToString)
                        AddXmlNode("MinScale", .MinScale.ToString)
                        AddXmlNode("Span", .Span.ToString)
                        AddXmlNode("Zero", .Zero.ToString)
                        Try
                            ' If reading RecordEnable throws, En is written as False instead and
                            ' the save goes on.
                            AddXmlNode("En", CStr(IIf(.RecordEnable = True, "True", "False")))
                        Catch ex As Exception
                            AddXmlNode("En", "False")
                        End Try

                        '===========================================
                        ' Alarm
                        AddXmlNode("AlarmType1", .Alarm(1).ArmType.ToString)
                        AddXmlNode("AlarmEnable1", CStr(IIf(.Alarm(1).AlarmEnable = True, "True", "False")))
                        AddXmlNode("RelayControl1", CStr(IIf(.Alarm(1).OnRelayAlarm = True, "True", "False")))
                        ' FilterTimeout is written once per Ai, from alarm 1, and OpenFileCfg
                        ' reads it back into alarm 1 only.
                        AddXmlNode("FilterTimeout", .Alarm(1).FilTM.ToString)
                        ' Both directions' setpoints and hysteresis values are written whatever
                        ' the alarm type, but OpenFileCfg reads back only the pair that matches
                        ' AlarmType.
                        AddXmlNode("SetpointHi1", .Alarm(1).SetpointHi)
                        AddXmlNode("SetpointLow1", .Alarm(1).SetpointLow)
                        AddXmlNode("HysteresisHi1", .Alarm(1)(clsAlarm.enmHysMode.Direct))
                        AddXmlNode("HysteresisLow1", .Alarm(1).HysterLow(clsAlarm.enmHysMode.Direct))
                        AddXmlNode("MessageAlarm1", .Alarm(1).MsgArm)
                        AddXmlNode("MessageNormal1", .Alarm(1).MsgNor)

                        AddXmlNode("AlarmType2", .Alarm(2).ArmType.ToString)
                        AddXmlNode("AlarmEnable2", CStr(IIf(.Alarm(2).AlarmEnable = True, "True", "False")))
                        AddXmlNode("RelayControl2", CStr(IIf(.Alarm(2).OnRelayAlarm = True, "True", "False")))
                        AddXmlNode("SetpointHi2", .Alarm(2).SetpointHi)
                        AddXmlNode("SetpointLow2", .Alarm(2).SetpointLow)
                        AddXmlNode("HysteresisHi2", .Alarm(2)(clsAlarm.enmHysMode.Direct))
                        AddXmlNode("HysteresisLow2", .Alarm(2).HysterLow(clsAlarm.enmHysMode.Direct))
                        AddXmlNode("MessageAlarm2", .Alarm(2).MsgArm)
                        AddXmlNode("MessageNormal2", .Alarm(2).MsgNor)
                        '===========================================
                        xtw1.WriteEndElement()
                    End With
                Next
                xtw1.WriteEndElement()

                '==============================================================================================
                'Di
                xtw1.WriteStartElement("Dis")
                For Each oDi As clsDi In cfg.Dis
                    With oDi
                        xtw1.WriteStartElement("Di")

                        'Property
                        xtw1.WriteAttributeString(Nothing, "BaseName", Nothing, .BaseName)
                        AddXmlNode("Name", .Name)
                        AddXmlNode("Unit", .Unit)
                        ' Point is a number, converted to text implicitly by the call.
                        AddXmlNode("Point", .Point)
                        AddXmlNode("Multiply", .Multiply.ToString)
                        AddXmlNode("Type", .Type.ToString)
                        Try
                            AddXmlNode("En", CStr(IIf(.RecordEnable = True, "True", "False")))
                        Catch ex As Exception
                            AddXmlNode("En", "False")
                        End Try

                        '===========================================
                        'Alarm
                        AddXmlNode("AlarmEnable", CStr(IIf(.AlarmEnable = True, "True", "False")))
                        AddXmlNode("FilterTimeout", .FilTM.ToString)
                        AddXmlNode("Setpoint", .Setpoint)
                        AddXmlNode("MessageHi", .MsgHi)
                        AddXmlNode("MessageLow", .MsgLow)

                        '===========================================
                        'TOTAL
                        Try
                            ' If reading TotalName throws, the text TOTAL is written instead.
                            AddXmlNode("TotalName", .TotalName)
                        Catch ex As Exception
                            AddXmlNode("TotalName", "TOTAL")
                        End Try

                        Try
                            AddXmlNode("TotalEn", CStr(IIf(.TotalCtrl = True, "True", "False")))
                        Catch ex As Exception
                            AddXmlNode("TotalEn", "False")
                        End Try

                        xtw1.WriteEndElement()
                    End With
                Next
                xtw1.WriteEndElement()

                '==============================================================================================
                'UploadMode
                xtw1.WriteStartElement("Upload")
                ' Direct access writes the stored mode name, Scheduler or Interval, not the
                ' Module_ number.
                AddXmlNode("UploadMode", cfg.UploadMode(enmAccessMode.Direct).ToString)
                AddXmlNode("MaxUpload", cfg.MaxUpload())
                AddXmlNode("UploadInv", cfg.UploadInv)
                ' MaxUpload, UploadInv and UploadEnable are numbers converted to text implicitly.
                AddXmlNode("UploadEnable", cfg.UploadEnable)
                xtw1.WriteStartElement("Upload_DayLists")
                For Each oDay As clsDayList In cfg.DayLists
                    With oDay
                        xtw1.WriteStartElement("DayList")
                        xtw1.WriteAttributeString(Nothing, "BaseName", Nothing, .BaseName)
                        AddXmlNode("Enable", CStr(IIf(.Enable = True, "True", "False")))
                    End With
                    For Each oTime As clsTimeList In oDay.TimeLists
                        With oTime
                            ' Each time list becomes an element named by its own BaseName, which
                            ' is the name OpenFileCfg looks up.
                            xtw1.WriteStartElement(oTime.BaseName)
                            AddXmlNode("Enable", CStr(IIf(.Enable = True, "True", "False")))
                            ' HH:mm:ss with the en-US culture. The date part is dropped here and
                            ' the base date restored on reading.
                            AddXmlNode("Time", .Time.ToString("HH:mm:ss", f_Cul))
                            xtw1.WriteEndElement()
                        End With
                    Next
                    xtw1.WriteEndElement()
                Next
                xtw1.WriteEndElement()
                xtw1.WriteEndElement()

                '==============================================================================================
                'Saving Data
                xtw1.WriteStartElement("Record")
                AddXmlNode("RecordMode", cfg.RecMode.ToString)
                ' RecordInv is written in seconds (Device) and AvrgMeasure as the count (Display),
                ' the same pair OpenFileCfg reads back in that order.
                AddXmlNode("RecordInv", cfg.RecordInv(enmPropertyType.Device))
                AddXmlNode("AvrgMeasure", cfg.AvrgMeasure(enmPropertyType.Display))
                ' This is the channel type mask. OpenFileCfg does not read it and takes the types
                ' from each channel's Type element instead.
                AddXmlNode("RecordEnable", cfg.RecordEnable)
                AddXmlNode("ContinuousTime", cfg.ContinuousTime.ToString("HH:mm:ss", f_Cul))
                xtw1.WriteStartElement("SchedulerLists")
                For Each oRec As clsRecList In cfg.RecLists
                    With oRec
                        xtw1.WriteStartElement("RecList")
                        xtw1.WriteAttributeString(Nothing, "BaseName", Nothing, .BaseName)
                        AddXmlNode("Enable", CStr(IIf(.Enable = True, "True", "False")))
                        ' StartDay is written, but OpenFileCfg reads only StopDay.
                        AddXmlNode("StartDay", .StartDay.ToString)
                        AddXmlNode("StartTime", .StartTime.ToString("HH:mm:ss", f_Cul))
                        AddXmlNode("StopDay", .StopDay.ToString)
                        AddXmlNode("StopTime", .StopTime.ToString("HH:mm:ss", f_Cul))
                        xtw1.WriteEndElement()
                    End With
                Next
                xtw1.WriteEndElement()

                xtw1.WriteStartElement("Appointment")
                xtw1.WriteStartElement("AppointDays")
                ' AppointDays index 0 is written as Sunday, up to index 6 as Saturday.
                AddXmlNode("Sunday", cfg.AppointDays(0).ToString)
                AddXmlNode("Monday", cfg.AppointDays(1).ToString)
                AddXmlNode("Tuesday", cfg.AppointDays(2).ToString)
                AddXmlNode("Wednesday", cfg.AppointDays(3).ToString)
                AddXmlNode("Thursday", cfg.AppointDays(4).ToString)
                AddXmlNode("Friday", cfg.AppointDays(5).ToString)
                AddXmlNode("Saturday", cfg.AppointDays(6).ToString)
                xtw1.WriteEndElement()
                xtw1.WriteStartElement("AppointTimes")
                For Each oList As clsTimeList In cfg.AppointLists
                    With oList
                        xtw1.WriteStartElement("AppointLists")
                        xtw1.WriteAttributeString(Nothing, "BaseName", Nothing, .BaseName)
                        ' Enable.ToString gives True or False, the same text the IIf calls above
                        ' produce.
                        AddXmlNode("Enable", .Enable.ToString)
                        AddXmlNode("Time", .Time.ToString("HH:mm:ss", f_Cul))
                        xtw1.WriteEndElement()
                    End With
                Next
                xtw1.WriteEndElement()
                xtw1.WriteEndElement()
                xtw1.WriteEndElement()
                '==============================================================================================
                'Saving Data Indexer
                xtw1.WriteStartElement("RecordIndexer")
                ' cfg is Me, so cfg.AddXmlNode is the same private helper used everywhere else.
                cfg.AddXmlNode("RearRecInx", cfg.RearRecInx.ToString)
                cfg.AddXmlNode("FrontRecInx", cfg.FrontRecInx.ToString)
                xtw1.WriteEndElement()

                '==============================================================================================
                'End write root
                xtw1.WriteEndElement()
                Return True
            Catch Temp As Exception
                Return False
            Finally
                ' Closing here also flushes the pending text. After Close, xtw1 cannot be used
                ' again until the next SaveFileCfg creates a new writer.
                xtw1.Close()
            End Try
        Catch ex As Exception
            Return False
        End Try
    End Function

#End Region

#Region "Property New"
    ''' <summary>
    ''' Shared and read-only, so every instance writes and checks the same model text.
    ''' </summary>
    Public Shared ReadOnly Property Model() As String
        Get
            Return s_Model
        End Get
    End Property

    Public Property RearRecInx() As UInteger
        Get
            Return m_RearRecInx
        End Get
        Set(ByVal value As UInteger)
            If value >= 0 AndAlso value <= 4294967295 Then
                m_RearRecInx = value
            Else
                MessageBox.Show("Error! Property RearRecInx : Value Out Of Range = " & value.ToString, strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    Public Property FrontRecInx() As UInteger
        Get
            Return m_FrontRecInx
        End Get
        Set(ByVal value As UInteger)
            If value >= 0 AndAlso value <= 4294967295 Then
                m_FrontRecInx = value
            Else
                MessageBox.Show("Error! Property FrontRecInx : Value Out Of Range = " & value.ToString, strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    Public Property RTC() As Date
        Get
            Return m_RTC
        End Get
        Set(ByVal value As Date)
            m_RTC = value
        End Set
    End Property

    ''' <summary>
    ''' The getter builds the channel type mask. Bits 0 to 3 are set for Ai 1 to 4 of type _4q20mA;
    ''' Di 1 sets bit 4 as Counter or bit 6 as Status; Di 2 sets bit 5 or 7 the same way. Example:
    ''' Ai 1 and Ai 3 _4q20mA, Di 1 Counter and Di 2 Status give 1 + 4 + 16 + 128 = 149. It returns
    ''' the same value as InputEnable's getter.
    ''' </summary>
    Public Property RecordEnable() As UInteger
        Get
            Dim bit, _Result As UInteger
            _Result = 0

            Select Case Me.Ais(1).Type
                Case clsAi.enmAiType._4q20mA
                    bit = CType(Math.Pow(2, 0), UInteger)
                    _Result = _Result Or bit
            End Select

            Select Case Me.Ais(2).Type
                Case clsAi.enmAiType._4q20mA
                    bit = CType(Math.Pow(2, 1), UInteger)
                    _Result = _Result Or bit
            End Select

            Select Case Me.Ais(3).Type
                Case clsAi.enmAiType._4q20mA
                    bit = CType(Math.Pow(2, 2), UInteger)
                    _Result = _Result Or bit
            End Select

            Select Case Me.Ais(4).Type
                Case clsAi.enmAiType._4q20mA
                    bit = CType(Math.Pow(2, 3), UInteger)
                    _Result = _Result Or bit
            End Select

            Select Case Me.Dis(1).Type
                Case clsDi.enmDiType.Counter
                    bit = CType(Math.Pow(2, 4), UInteger)
                    _Result = _Result Or bit

                Case clsDi.enmDiType.Status
                    bit = CType(Math.Pow(2, 6), UInteger)
                    _Result = _Result Or bit
            End Select

            Select Case Me.Dis(2).Type
                Case clsDi.enmDiType.Counter
                    bit = CType(Math.Pow(2, 5), UInteger)
                    _Result = _Result Or bit

                Case clsDi.enmDiType.Status
                    bit = CType(Math.Pow(2, 7), UInteger)
                    _Result = _Result Or bit
            End Select

            Return _Result


        End Get
        Set(ByVal Value As UInteger)


        End Set
    End Property

    ''' <summary>
    ''' Same bit layout as RecordEnable. A channel's bit is set only when its type earns that bit
    ''' and its own UploadEnable flag is on. Example: Ai 1 _4q20mA but not enabled for upload leaves
    ''' bit 0 clear.
    ''' </summary>
    Public Property UploadEnable() As UInteger
        Get
            Dim bit, _Result As UInteger
            _Result = 0

            If Me.Ais(1).UploadEnable Then
                Select Case Me.Ais(1).Type
                    Case clsAi.enmAiType._4q20mA
                        bit = CType(Math.Pow(2, 0), UInteger)
                        _Result = _Result Or bit
                End Select
            End If

            If Me.Ais(2).UploadEnable Then
                Select Case Me.Ais(2).Type
                    Case clsAi.enmAiType._4q20mA
                        bit = CType(Math.Pow(2, 1), UInteger)
                        _Result = _Result Or bit
                End Select
            End If

            If Me.Ais(3).UploadEnable Then
                Select Case Me.Ais(3).Type
                    Case clsAi.enmAiType._4q20mA
                        bit = CType(Math.Pow(2, 2), UInteger)
                        _Result = _Result Or bit
                End Select
            End If

            If Me.Ais(4).UploadEnable Then
                Select Case Me.Ais(4).Type
                    Case clsAi.enmAiType._4q20mA
                        bit = CType(Math.Pow(2, 3), UInteger)
                        _Result = _Result Or bit
                End Select
            End If

            If Me.Dis(1).UploadEnable Then
                Select Case Me.Dis(1).Type
                    Case clsDi.enmDiType.Counter
                        bit = CType(Math.Pow(2, 4), UInteger)
                        _Result = _Result Or bit


                    Case clsDi.enmDiType.Status
                        bit = CType(Math.Pow(2, 6), UInteger)
                        _Result = _Result Or bit

                End Select
            End If

            If Me.Dis(2).UploadEnable Then
                Select Case Me.Dis(2).Type
                    Case clsDi.enmDiType.Counter
                        bit = CType(Math.Pow(2, 5), UInteger)
                        _Result = _Result Or bit

                    Case clsDi.enmDiType.Status
                        bit = CType(Math.Pow(2, 7), UInteger)
                        _Result = _Result Or bit
                End Select
            End If
            Return _Result
        End Get

        Set(ByVal Value As UInteger)
            ' The setter applies the mask only to channels whose type is known. A _4q20mA Ai or a
            ' Counter or Status Di takes its bit, a NotUse channel is forced off, and an Ai of any
            ' other type keeps its flag. Set the types first. Example: 17 with Ai 1 _4q20mA and Di
            ' 1 Counter turns both on.
            If Me.Ais(1).Type = clsAi.enmAiType._4q20mA Then
                If (Value And CType(Math.Pow(2, 0), UInteger)) = Math.Pow(2, 0) Then
                    Me.Ais(1).UploadEnable = True
                Else
                    Me.Ais(1).UploadEnable = False
                End If

            ElseIf Me.Ais(1).Type = clsAi.enmAiType.NotUse Then
                Me.Ais(1).UploadEnable = False
            End If


            If Me.Ais(2).Type = clsAi.enmAiType._4q20mA Then
                If (Value And CType(Math.Pow(2, 1), UInteger)) = Math.Pow(2, 1) Then
                    Me.Ais(2).UploadEnable = True
                Else
                    Me.Ais(2).UploadEnable = False
                End If

            ElseIf Me.Ais(2).Type = clsAi.enmAiType.NotUse Then
                Me.Ais(2).UploadEnable = False
            End If


            If Me.Ais(3).Type = clsAi.enmAiType._4q20mA Then
                If (Value And CType(Math.Pow(2, 2), UInteger)) = Math.Pow(2, 2) Then
                    Me.Ais(3).UploadEnable = True
                Else
                    Me.Ais(3).UploadEnable = False
                End If

            ElseIf Me.Ais(3).Type = clsAi.enmAiType.NotUse Then
                Me.Ais(3).UploadEnable = False
            End If


            If Me.Ais(4).Type = clsAi.enmAiType._4q20mA Then
                If (Value And CType(Math.Pow(2, 3), UInteger)) = Math.Pow(2, 3) Then
                    Me.Ais(4).UploadEnable = True
                Else
                    Me.Ais(4).UploadEnable = False
                End If

            ElseIf Me.Ais(4).Type = clsAi.enmAiType.NotUse Then
                Me.Ais(4).UploadEnable = False
            End If

            '=======================================================
            If Me.Dis(1).Type = clsDi.enmDiType.Counter Then
                If (Value And CType(Math.Pow(2, 4), UInteger)) = Math.Pow(2, 4) Then
                    Me.Dis(1).UploadEnable = True
                Else
                    Me.Dis(1).UploadEnable = False
                End If

            ElseIf Me.Dis(1).Type = clsDi.enmDiType.Status Then
                ' A Status Di reads bit 6 or 7 instead of 4 or 5, so the same Di's flag sits on a
                ' different bit depending on its type.
                If (Value And CType(Math.Pow(2, 6), UInteger)) = Math.Pow(2, 6) Then
                    Me.Dis(1).UploadEnable = True
                Else
                    Me.Dis(1).UploadEnable = False
                End If


            ElseIf Me.Dis(1).Type = clsDi.enmDiType.NotUse Then
                Me.Dis(1).UploadEnable = False
            End If


            '=======================================================
            If Me.Dis(2).Type = clsDi.enmDiType.Counter Then
                If (Value And CType(Math.Pow(2, 5), UInteger)) = Math.Pow(2, 5) Then
                    Me.Dis(2).UploadEnable = True
                Else
                    Me.Dis(2).UploadEnable = False
                End If

            ElseIf Me.Dis(2).Type = clsDi.enmDiType.Status Then
                If (Value And CType(Math.Pow(2, 7), UInteger)) = Math.Pow(2, 7) Then
                    Me.Dis(2).UploadEnable = True
                Else
                    Me.Dis(2).UploadEnable = False
                End If

            ElseIf Me.Dis(2).Type = clsDi.enmDiType.NotUse Then
                Me.Dis(2).UploadEnable = False
            End If

        End Set
    End Property

    ''' <summary>
    ''' Builds the same mask as RecordEnable's getter. Each bit starts clear, so the Case Else
    ''' branches leave it clear.
    ''' </summary>
    Public Property InputEnable() As UInteger
        Get
            Dim _Result As UInteger
            _Result = 0
            Select Case Me.Ais(1).Type
                Case clsAi.enmAiType._4q20mA
                    _Result = _Result Or CType(Math.Pow(2, 0), UInteger)
                Case Else

                    _Result = _Result And (Not CType(Math.Pow(2, 0), UInteger))
            End Select


            Select Case Me.Ais(2).Type
                Case clsAi.enmAiType._4q20mA
                    _Result = _Result Or CType(Math.Pow(2, 1), UInteger)
                Case Else
                    _Result = _Result And (Not CType(Math.Pow(2, 1), UInteger))
            End Select


            Select Case Me.Ais(3).Type
                Case clsAi.enmAiType._4q20mA
                    _Result = _Result Or CType(Math.Pow(2, 2), UInteger)
                Case Else
                    _Result = _Result And (Not CType(Math.Pow(2, 2), UInteger))
            End Select


            Select Case Me.Ais(4).Type
                Case clsAi.enmAiType._4q20mA
                    _Result = _Result Or CType(Math.Pow(2, 3), UInteger)
                Case Else
                    _Result = _Result And (Not CType(Math.Pow(2, 3), UInteger))
            End Select


            Select Case Me.Dis(1).Type
                Case clsDi.enmDiType.Counter
                    _Result = _Result Or CType(Math.Pow(2, 4), UInteger)
                Case Else
                    _Result = _Result And (Not CType(Math.Pow(2, 4), UInteger))
            End Select

            Select Case Me.Dis(2).Type
                Case clsDi.enmDiType.Counter
                    _Result = _Result Or CType(Math.Pow(2, 5), UInteger)
                Case Else
                    _Result = _Result And (Not CType(Math.Pow(2, 5), UInteger))
            End Select

            Select Case Me.Dis(1).Type
                Case clsDi.enmDiType.Status
                    _Result = _Result Or CType(Math.Pow(2, 6), UInteger)
                Case Else
                    _Result = _Result And (Not CType(Math.Pow(2, 6), UInteger))
            End Select

            Select Case Me.Dis(2).Type
                Case clsDi.enmDiType.Status
                    _Result = _Result Or CType(Math.Pow(2, 7), UInteger)
                Case Else
                    _Result = _Result And (Not CType(Math.Pow(2, 7), UInteger))
            End Select
            Return _Result
        End Get

        Set(ByVal Value As UInteger)

            ' The setter turns the mask back into types. A set bit 0 to 3 makes that Ai _4q20mA
            ' and a clear one makes it NotUse, replacing any other Ai type. For each Di the
            ' Counter bit wins over the Status bit, and neither bit gives NotUse. Example: 149
            ' sets Ai 1 and 3 to _4q20mA, Ai 2 and 4 to NotUse, Di 1 to Counter and Di 2 to
            ' Status.
            If (Value And CType(Math.Pow(2, 0), UInteger)) = Math.Pow(2, 0) Then
                Me.Ais(1).Type = clsAi.enmAiType._4q20mA
            Else
                Me.Ais(1).Type = clsAi.enmAiType.NotUse

            End If

            If (Value And CType(Math.Pow(2, 1), UInteger)) = Math.Pow(2, 1) Then
                Me.Ais(2).Type = clsAi.enmAiType._4q20mA
            Else
                Me.Ais(2).Type = clsAi.enmAiType.NotUse

            End If

            If (Value And CType(Math.Pow(2, 2), UInteger)) = Math.Pow(2, 2) Then
                Me.Ais(3).Type = clsAi.enmAiType._4q20mA
            Else
                Me.Ais(3).Type = clsAi.enmAiType.NotUse

            End If

            If (Value And CType(Math.Pow(2, 3), UInteger)) = Math.Pow(2, 3) Then
                Me.Ais(4).Type = clsAi.enmAiType._4q20mA
            Else
                Me.Ais(4).Type = clsAi.enmAiType.NotUse

            End If

            If (Value And CType(Math.Pow(2, 4), UInteger)) = Math.Pow(2, 4) Then
                Me.Dis(1).Type = clsDi.enmDiType.Counter
            ElseIf (Value And CType(Math.Pow(2, 6), UInteger)) = Math.Pow(2, 6) Then
                Me.Dis(1).Type = clsDi.enmDiType.Status
            Else
                Me.Dis(1).Type = clsDi.enmDiType.NotUse

            End If

            If (Value And CType(Math.Pow(2, 5), UInteger)) = Math.Pow(2, 5) Then
                Me.Dis(2).Type = clsDi.enmDiType.Counter
            ElseIf (Value And CType(Math.Pow(2, 7), UInteger)) = Math.Pow(2, 7) Then
                Me.Dis(2).Type = clsDi.enmDiType.Status
            Else
                Me.Dis(2).Type = clsDi.enmDiType.NotUse

            End If
        End Set
    End Property

    ''' <summary>
    ''' Returns the live Collection. Callers walk it in channel order 1 to 4.
    ''' </summary>
    Public ReadOnly Property Ais() As Collection
        Get
            Return m_Ais
        End Get
    End Property

    ''' <summary>
    ''' The index is 1-based, as in any VB Collection; 0 or 5 raises an exception.
    ''' </summary>
    Public ReadOnly Property Ais(ByVal Index As Integer) As clsAi
        Get
            Return CType(m_Ais.Item(Index), clsAi)
        End Get
    End Property

    ''' <summary>
    ''' Looks up a channel by BaseName; an unknown key raises an exception.
    ''' </summary>
    Public ReadOnly Property Ais(ByVal Key As String) As clsAi
        Get
            Return CType(m_Ais.Item(Key), clsAi)
        End Get
    End Property

    Public ReadOnly Property Dis() As Collection
        Get
            Return m_Dis
        End Get
    End Property

    Public ReadOnly Property Dis(ByVal Index As Integer) As clsDi
        Get
            Return CType(m_Dis.Item(Index), clsDi)
        End Get
    End Property

    Public ReadOnly Property Dis(ByVal Key As String) As clsDi
        Get
            Return CType(m_Dis.Item(Key), clsDi)
        End Get
    End Property

    Public Property Zero100mV() As Single
        Get
            Return m_Zero100mV
        End Get
        Set(ByVal value As Single)
            m_Zero100mV = value
        End Set
    End Property

    Public Property Zero500mV() As Single
        Get
            Return m_Zero500mV
        End Get
        Set(ByVal value As Single)
            m_Zero500mV = value
        End Set
    End Property

    Public Property Zero1Volt() As Single
        Get
            Return m_Zero1Volt
        End Get
        Set(ByVal value As Single)
            m_Zero1Volt = value
        End Set
    End Property

    Public Property Zero2Volt() As Single
        Get
            Return m_Zero2Volt
        End Get
        Set(ByVal value As Single)
            m_Zero2Volt = value
        End Set
    End Property

    Public Property Span100mV() As Single
        Get
            Return m_Span100mV
        End Get
        Set(ByVal value As Single)
            m_Span100mV = value
        End Set
    End Property

    Public Property Span500mV() As Single
        Get
            Return m_Span500mV
        End Get
        Set(ByVal value As Single)
            m_Span500mV = value
        End Set
    End Property

    Public Property Span1Volt() As Single
        Get
            Return m_Span1Volt
        End Get
        Set(ByVal value As Single)
            m_Span1Volt = value
        End Set
    End Property

    Public Property Span2Volt() As Single
        Get
            Return m_Span2Volt
        End Get
        Set(ByVal value As Single)
            m_Span2Volt = value
        End Set
    End Property

    ''' <summary>
    ''' Accepts Not_Require or Channel1 to Channel4 (0 to 4); any other value shows a message box
    ''' and keeps the old value. Neither teach setting is written by SaveFileCfg or SaveHexFile.
    ''' </summary>
    Public Property TeachMaxIn() As enmTeachChannel
        Get
            Return m_TeachMaxIn
        End Get
        Set(ByVal value As enmTeachChannel)
            If value >= 0 AndAlso value <= 4 Then
                m_TeachMaxIn = value
            Else
                MessageBox.Show("Error! Property TeachMaxIn : Value Out Of Range = " & value.ToString, strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    Public Property TeachMinIn() As enmTeachChannel
        Get
            Return m_TeachMinIn
        End Get
        Set(ByVal value As enmTeachChannel)
            If value >= 0 AndAlso value <= 4 Then
                m_TeachMinIn = value
            Else
                MessageBox.Show("Error! Property TeachMinIn : Value Out Of Range = " & value.ToString, strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    Public Property UploadInv() As UInteger
        Get
            Return m_UploadInv
        End Get
        Set(ByVal Value As UInteger)
            If Value >= 0 AndAlso Value <= 4294967295 Then
                m_UploadInv = Value
            Else
                MessageBox.Show("Error! Property UploadInv : Value Out Of Range = " & Value.ToString, strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Accepts 1 to 65535; 0 or a larger value shows a message box and keeps the old value.
    ''' SaveHexFile writes it in four bytes at offset 104 of the path block.
    ''' </summary>
    Public Property MaxUpload() As UInteger
        Get
            Return m_MaxUpload
        End Get
        Set(ByVal Value As UInteger)
            If Value >= 1 AndAlso Value <= 65535 Then
                m_MaxUpload = Value
            Else
                MessageBox.Show("Error! Property MaxUpload : Value Out Of Range = " & Value.ToString, strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Display is the averaging count the user enters. Device is the value the module gets:
    ''' RecordInv divided by that count, rounded to the nearest integer. Example: RecordInv 60 with
    ''' count 4 gives 15; count 7 gives 8.57, returned as 9. A quotient that cannot become a
    ''' UInteger, such as with count 0, shows a message box and the getter returns 0.
    ''' </summary>
    Public Property AvrgMeasure(ByVal Type As enmPropertyType) As UInteger
        Get
            If Type = enmPropertyType.Display Then
                Return m_AvrgMeasure
            ElseIf Type = enmPropertyType.Device Then
                Dim Result As UInteger
                Try
                    Result = CType(m_RecordInv / m_AvrgMeasure, UInteger)
                Catch ex As Exception
                    MessageBox.Show("Error! Property AvrgMeasure(" & Type.ToString & ") : " + ex.Message, strErrTitle, MessageBoxButtons.OK)
                    Result = 0
                End Try
                Return Result
            End If
        End Get
        Set(ByVal Value As UInteger)
            If Type = enmPropertyType.Display Then
                If Value >= 1 AndAlso Value <= 4294967295 Then
                    m_AvrgMeasure = Value
                Else
                    MessageBox.Show("Error! Property AvrgMeasure(" & Type.ToString & ") : Value Out Of Range = " & Value.ToString, strErrTitle, MessageBoxButtons.OK)
                End If
            ElseIf Type = enmPropertyType.Device Then
                ' The Device setter divides the other way: a module value of 15 with RecordInv 60
                ' stores a count of 4. With RecordInv 60, a value of 120 or more rounds the count
                ' to 0.
                Try
                    m_AvrgMeasure = CType(m_RecordInv / Value, UInteger)
                Catch ex As Exception
                    MessageBox.Show("Error! Property AvrgMeasure(" & Type.ToString & ") : " + ex.Message, strErrTitle, MessageBoxButtons.OK)
                End Try
            End If
        End Set
    End Property

    ''' <summary>
    ''' Device is the stored seconds. Display converts them to an enmRecordInv index: 300 seconds
    ''' reads as 4 (_5_minute), and a stored value outside the nine known intervals, such as 45,
    ''' reads as 3 (_1_minute). The Display setter maps an index back to seconds and ignores any
    ''' index outside 0 to 8.
    ''' </summary>
    Public Property RecordInv(ByVal Type As enmPropertyType) As UInteger
        Get
            Dim Result As enmRecordInv
            If Type = enmPropertyType.Display Then
                Select Case m_RecordInv
                    Case 1
                        Result = enmRecordInv._1_sec
                    Case 15
                        Result = enmRecordInv._15_sec
                    Case 30
                        Result = enmRecordInv._30_sec
                    Case 60
                        Result = enmRecordInv._1_minute
                    Case 300
                        Result = enmRecordInv._5_minute
                    Case 600
                        Result = enmRecordInv._10_minute
                    Case 900
                        Result = enmRecordInv._15_minute
                    Case 1800
                        Result = enmRecordInv._30_minute
                    Case 3600
                        Result = enmRecordInv._1_hour
                    Case Else
                        Result = enmRecordInv._1_minute
                End Select
                Return CByte(Result)
            ElseIf Type = enmPropertyType.Device Then
                Return m_RecordInv
            End If
        End Get
        Set(ByVal Value As UInteger)
            If Type = enmPropertyType.Display Then
                Select Case Value
                    Case enmRecordInv._1_sec
                        m_RecordInv = 1
                    Case enmRecordInv._15_sec
                        m_RecordInv = 15
                    Case enmRecordInv._30_sec
                        m_RecordInv = 30
                    Case enmRecordInv._1_minute
                        m_RecordInv = 60
                    Case enmRecordInv._5_minute
                        m_RecordInv = 300
                    Case enmRecordInv._10_minute
                        m_RecordInv = 600
                    Case enmRecordInv._15_minute
                        m_RecordInv = 900
                    Case enmRecordInv._30_minute
                        m_RecordInv = 1800
                    Case enmRecordInv._1_hour
                        m_RecordInv = 3600
                End Select
            ElseIf Type = enmPropertyType.Device Then
                m_RecordInv = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Accepts DNS_Name or IP (0 or 1) only; anything else shows a message box.
    ''' </summary>
    Public Property ConnectType() As enmConnectType
        Get
            Return m_ConnectType
        End Get
        Set(ByVal value As enmConnectType)
            If value >= 0 AndAlso value <= 1 Then
                m_ConnectType = value
            Else
                MessageBox.Show("Error! Property ConnectType : Value Out Of Range = " & value.ToString, strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    Public Property TagNumber1() As Byte
        Get
            Return m_TagNumber1
        End Get
        Set(ByVal value As Byte)
            m_TagNumber1 = value
        End Set
    End Property

    Public Property TagNumber2() As Byte
        Get
            Return m_TagNumber2
        End Get
        Set(ByVal value As Byte)
            m_TagNumber2 = value
        End Set
    End Property

    Public Property TagNumber3() As Byte
        Get
            Return m_TagNumber3
        End Get
        Set(ByVal value As Byte)
            m_TagNumber3 = value
        End Set
    End Property

    Public Property TagNumber4() As Byte
        Get
            Return m_TagNumber4
        End Get
        Set(ByVal value As Byte)
            m_TagNumber4 = value
        End Set
    End Property

    Public Property TagNumber5() As Byte
        Get
            Return m_TagNumber5
        End Get
        Set(ByVal value As Byte)
            m_TagNumber5 = value
        End Set
    End Property

    Public Property TagNumber6() As Byte
        Get
            Return m_TagNumber6
        End Get
        Set(ByVal value As Byte)
            m_TagNumber6 = value
        End Set
    End Property

    Public Property TagNumber7() As Byte
        Get
            Return m_TagNumber7
        End Get
        Set(ByVal value As Byte)
            m_TagNumber7 = value
        End Set
    End Property

    Public Property TagNumber8() As Byte
        Get
            Return m_TagNumber8
        End Get
        Set(ByVal value As Byte)
            m_TagNumber8 = value
        End Set
    End Property

    ''' <summary>
    ''' Text over 32 characters is cut to 32, the width of its image slot. GroupName, TableName,
    ''' LogFileServer, AccessPointName, ModuleName and HostName also cut at 32; GroupKey, UserName
    ''' and Password at 16; SerialNumber at 4; Version at 8; Path at 64. Assigning Nothing to any of
    ''' them raises an exception at Length.
    ''' </summary>
    Public Property DeviceName() As String
        Get
            Return m_DeviceName
        End Get
        Set(ByVal value As String)
            If value.Length > 32 Then
                m_DeviceName = value.Substring(0, 32)
            Else
                m_DeviceName = value
            End If
        End Set
    End Property

    Public Property GroupName() As String
        Get
            Return m_GroupName
        End Get
        Set(ByVal value As String)
            If value.Length > 32 Then
                m_GroupName = value.Substring(0, 32)
            Else
                m_GroupName = value
            End If
        End Set
    End Property

    Public Property GroupKey() As String
        Get
            Return m_GroupKey
        End Get
        Set(ByVal value As String)
            If value.Length > 16 Then
                m_GroupKey = value.Substring(0, 16)
            Else
                m_GroupKey = value
            End If
        End Set
    End Property

    Public Property TableName() As String
        Get
            Return m_TableName
        End Get
        Set(ByVal value As String)
            If value.Length > 32 Then
                m_TableName = value.Substring(0, 32)
            Else
                m_TableName = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Any non-zero byte is stored as 1, so the image byte is always 0 or 1.
    ''' </summary>
    Public Property AutoName() As Byte
        Get
            Return m_AutoName
        End Get
        Set(ByVal value As Byte)
            If value > 0 Then
                m_AutoName = 1
            Else
                m_AutoName = 0
            End If

        End Set
    End Property

    ''' <summary>
    ''' Stored without a length check. SaveHexFile gives each command text a 12-byte slot, and
    ''' GetBytes must supply exactly that many bytes.
    ''' </summary>
    Public Property Relay1On() As String
        Get
            Return m_Relay1On
        End Get
        Set(ByVal value As String)
            m_Relay1On = value
        End Set
    End Property

    Public Property Relay1Off() As String
        Get
            Return m_Relay1Off
        End Get
        Set(ByVal value As String)
            m_Relay1Off = value
        End Set
    End Property

    Public Property Relay2On() As String
        Get
            Return m_Relay2On
        End Get
        Set(ByVal value As String)
            m_Relay2On = value
        End Set
    End Property

    Public Property Relay2Off() As String
        Get
            Return m_Relay2Off
        End Get
        Set(ByVal value As String)
            m_Relay2Off = value
        End Set
    End Property

    Public Property MonitorData() As String
        Get
            Return m_Monitor
        End Get
        Set(ByVal value As String)
            m_Monitor = value
        End Set
    End Property

    Public Property UploadData() As String
        Get
            Return m_Upload
        End Get
        Set(ByVal value As String)
            m_Upload = value
        End Set
    End Property

    Public Property SMSPassword() As String
        Get
            Return m_SMSPassword
        End Get
        Set(ByVal value As String)
            m_SMSPassword = value
        End Set
    End Property

    Public Property LogFileServer() As String
        Get
            Return m_LogFileServer
        End Get
        Set(ByVal value As String)
            If value.Length > 32 Then
                m_LogFileServer = value.Substring(0, 32)
            Else
                m_LogFileServer = value
            End If
        End Set
    End Property

    Public Property AccessPointName() As String
        Get
            Return m_AccessPointName
        End Get
        Set(ByVal value As String)
            If value.Length > 32 Then
                m_AccessPointName = value.Substring(0, 32)
            Else
                m_AccessPointName = value
            End If
        End Set
    End Property

    Public Property UserName() As String
        Get
            Return m_UserName
        End Get
        Set(ByVal value As String)
            If value.Length > 16 Then
                m_UserName = value.Substring(0, 16)
            Else
                m_UserName = value
            End If
        End Set
    End Property

    Public Property Password() As String
        Get
            Return m_Password
        End Get
        Set(ByVal value As String)
            If value.Length > 16 Then
                m_Password = value.Substring(0, 16)
            Else
                m_Password = value
            End If
        End Set
    End Property

    Public Property SerialNumber() As String
        Get
            Return m_SerialNumber
        End Get
        Set(ByVal value As String)
            If value.Length > 4 Then
                m_SerialNumber = value.Substring(0, 4)
            Else
                m_SerialNumber = value
            End If
        End Set
    End Property

    Public Property Version() As String
        Get
            Return m_Version
        End Get
        Set(ByVal value As String)
            If value.Length > 8 Then
                m_Version = value.Substring(0, 8)
            Else
                m_Version = value
            End If
        End Set
    End Property

    Public Property ModuleName() As String
        Get
            Return m_ModuleName
        End Get
        Set(ByVal value As String)
            If value.Length > 32 Then
                m_ModuleName = value.Substring(0, 32)
            Else
                m_ModuleName = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Direct and Display read and write the stored value, 0 for Scheduler and 1 for Interval.
    ''' Module_ adds 1 on reading, and on writing accepts only 1 or 2 and subtracts 1 before
    ''' storing. Example: the image byte 2 stores Interval. Values out of range show a message box
    ''' and keep the old mode.
    ''' </summary>
    Public Property UploadMode(ByVal Mode As enmAccessMode) As enmUploadMode
        Get
            Select Case Mode
                Case enmAccessMode.Direct, enmAccessMode.Display
                    Return m_UploadMode
                Case enmAccessMode.Module_
                    Return CType(CByte(m_UploadMode) + 1, enmUploadMode)
            End Select

        End Get
        Set(ByVal value As enmUploadMode)
            Select Case Mode
                Case enmAccessMode.Direct, enmAccessMode.Display
                    If value >= 0 AndAlso value <= 1 Then
                        m_UploadMode = value
                    Else
                        MessageBox.Show("Error! Property UploadMode : Set value (" & Mode.ToString & ") Out Of Range = " & value.ToString, strErrTitle, MessageBoxButtons.OK)
                    End If
                Case enmAccessMode.Module_
                    If value >= 1 AndAlso value <= 2 Then
                        m_UploadMode = CType(CByte(value) - 1, enmUploadMode)
                    Else
                        MessageBox.Show("Error! Property UploadMode : Set value (" & Mode.ToString & ") Out Of Range = " & value.ToString, strErrTitle, MessageBoxButtons.OK)
                    End If
            End Select

        End Set
    End Property

    Public Property RemotePort() As UShort
        Get
            Return m_RemotePort
        End Get
        Set(ByVal value As UShort)
            If value >= 0 AndAlso value <= 65535 Then
                m_RemotePort = value
            Else
                MessageBox.Show("Error! Property RemotePort : Value Out Of Range = " & value.ToString, strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    Public Property LocalHost() As String
        Get
            Return m_LocalHost
        End Get
        Set(ByVal value As String)
            m_LocalHost = value
        End Set
    End Property

    ''' <summary>
    ''' The caller's array itself is kept, not a copy, so later changes to it show here, and the
    ''' getter hands out the stored array. Only length 4 is accepted; the other address setters
    ''' below work the same way.
    ''' </summary>
    Public Property LocalIPBytArr() As Byte()
        Get
            Return m_LocalIP
        End Get
        Set(ByVal value As Byte())
            If value.Length = 4 Then
                m_LocalIP = value
            Else
                MessageBox.Show("Error! Property RemoteIPBytArr : Set value Incorrect(Dimension incorrect).", strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    Public Property GatewayIPBytArr() As Byte()
        Get
            Return m_GatewayIP
        End Get
        Set(ByVal value As Byte())
            If value.Length = 4 Then
                m_GatewayIP = value
            Else
                MessageBox.Show("Error! Property RemoteIPBytArr : Set value Incorrect(Dimension incorrect).", strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    Public Property SubnetIPBytArr() As Byte()
        Get
            Return m_SubnetIP
        End Get
        Set(ByVal value As Byte())
            If value.Length = 4 Then
                m_SubnetIP = value
            Else
                MessageBox.Show("Error! Property RemoteIPBytArr : Set value Incorrect(Dimension incorrect).", strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    Public Property PriDnsIPBytArr() As Byte()
        Get
            Return m_PriDnsIP
        End Get
        Set(ByVal value As Byte())
            If value.Length = 4 Then
                m_PriDnsIP = value
            Else
                MessageBox.Show("Error! Property RemoteIPBytArr : Set value Incorrect(Dimension incorrect).", strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    Public Property SecDnsIPBytArr() As Byte()
        Get
            Return m_SecDnsIP
        End Get
        Set(ByVal value As Byte())
            If value.Length = 4 Then
                m_SecDnsIP = value
            Else
                MessageBox.Show("Error! Property RemoteIPBytArr : Set value Incorrect(Dimension incorrect).", strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    Public Property RemoteIPBytArr() As Byte()
        Get
            Return m_RemoteIP
        End Get
        Set(ByVal value As Byte())
            If value.Length = 4 Then
                m_RemoteIP = value
            Else
                MessageBox.Show("Error! Property RemoteIPBytArr : Set value Incorrect(Dimension incorrect).", strErrTitle, MessageBoxButtons.OK)
            End If
        End Set
    End Property

    ''' <summary>
    ''' The getter joins the four bytes with dots, in order. The setter splits on dots. More than
    ''' four parts, or a part that is not numeric (an empty part included), shows a message box; a
    ''' part outside 0 to 255 leaves its byte unchanged. Fewer than four parts change only the
    ''' leading bytes. A non-numeric part stops the loop after the bytes before it were already set.
    ''' </summary>
    Public Property RemoteIP() As String
        Get
            Return m_RemoteIP(0).ToString & "." & m_RemoteIP(1).ToString & "." & m_RemoteIP(2).ToString & "." & m_RemoteIP(3).ToString
        End Get
        Set(ByVal value As String)
            Dim arr() As String = value.Split("."c)
            If arr.Length > 4 Then
                MessageBox.Show("Error! Property RemoteIP : Set value Incorrect(Dimension incorrect).", strErrTitle, MessageBoxButtons.OK)
                Exit Property
            End If
            Dim l_CurIndex As Integer = 0
            For Each l_Str As String In arr
                If IsNumeric(l_Str) Then
                    Dim l_IPNum As Integer = Integer.Parse(l_Str)
                    If l_IPNum >= 0 And l_IPNum <= 255 Then
                        m_RemoteIP(l_CurIndex) = CByte(l_IPNum)
                    End If
                Else
                    MessageBox.Show("Error! Property RemoteIP : Set value Incorrect(Input isn't Numeric).", strErrTitle, MessageBoxButtons.OK)
                    Exit Property
                End If
                l_CurIndex += 1
            Next
        End Set
    End Property

    ''' <summary>
    ''' Stored without a length check. Its image slot is 16 bytes at offset 128.
    ''' </summary>
    Public Property DialNumber() As String
        Get
            Return m_dialNumber
        End Get
        Set(ByVal value As String)
            m_dialNumber = value
        End Set
    End Property

    Public Property HostName() As String
        Get
            Return m_HostName
        End Get
        Set(ByVal value As String)
            If value.Length > 32 Then
                m_HostName = value.Substring(0, 32)
            Else
                m_HostName = value
            End If
        End Set
    End Property

    Public Property Path() As String
        Get
            Return m_Path
        End Get
        Set(ByVal value As String)
            If value.Length > 64 Then
                m_Path = value.Substring(0, 64)
            Else
                m_Path = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' 1-based like the other collections. SaveHexFile reads RecLists(1) to (7) by position for the
    ''' flag bits and the start and stop times.
    ''' </summary>
    Public ReadOnly Property RecLists() As Collection
        Get
            Return m_RecLists
        End Get
    End Property

    Public ReadOnly Property RecLists(ByVal Index As Integer) As clsRecList
        Get
            Return CType(m_RecLists.Item(Index), clsRecList)
        End Get

    End Property

    Public ReadOnly Property RecLists(ByVal Key As String) As clsRecList
        Get
            Return CType(m_RecLists.Item(Key), clsRecList)
        End Get

    End Property

    Public ReadOnly Property DayLists() As Collection
        Get
            Return m_DayLists
        End Get
    End Property

    ''' <summary>
    ''' Position 7 is the first day in the image's upload section; see SaveHexFile.
    ''' </summary>
    Public ReadOnly Property DayLists(ByVal Index As Integer) As clsDayList
        Get
            Return CType(m_DayLists.Item(Index), clsDayList)
        End Get
    End Property

    Public ReadOnly Property DayLists(ByVal Key As String) As clsDayList
        Get
            Return CType(m_DayLists.Item(Key), clsDayList)
        End Get
    End Property
#End Region

#Region "Enum"
    ''' <summary>
    ''' These are the stored values. The image uses each value plus 1, read and written through
    ''' Module_ access.
    ''' </summary>
    Enum enmUploadMode As Byte
        Scheduler = 0
        Interval = 1
    End Enum

    Enum enmTeachChannel As Byte
        Not_Require = 0
        Channel1 = 1
        Channel2 = 2
        Channel3 = 3
        Channel4 = 4
    End Enum

    ''' <summary>
    ''' The RecMode setter accepts exactly these three values, and the image stores the number in
    ''' one byte.
    ''' </summary>
    Enum enmRecMode As UInt32
        Continuous = 0
        Scheduler = 1
        Appointment = 2
    End Enum

    ''' <summary>
    ''' Selects the form's view (Display) or the module's value (Device) in RecordInv and
    ''' AvrgMeasure.
    ''' </summary>
    Enum enmPropertyType As Byte
        Display = 0
        Device = 1
    End Enum

    ''' <summary>
    ''' Index values that RecordInv's Display accessor maps to 1, 15, 30, 60, 300, 600, 900, 1800
    ''' and 3600 seconds, in that order.
    ''' </summary>
    Enum enmRecordInv As Byte
        _1_sec = 0
        _15_sec = 1
        _30_sec = 2
        _1_minute = 3
        _5_minute = 4
        _10_minute = 5
        _15_minute = 6
        _30_minute = 7
        _1_hour = 8
    End Enum

    ''' <summary>
    ''' Display and Direct read UploadMode as stored; Module_ shifts it up by one.
    ''' </summary>
    Enum enmAccessMode As Byte
        Display = 0
        Direct = 1
        Module_ = 2
    End Enum

    ''' <summary>
    ''' SaveFileCfg writes these member names into the ConnectType element, and OpenFileCfg parses
    ''' them back.
    ''' </summary>
    Enum enmConnectType As UShort
        DNS_Name = 0
        IP = 1
    End Enum

    ''' <summary>
    ''' Module blocks that the factory tab writes on their own.
    ''' </summary>
    Enum enmDataCfgAddress As Byte
        TeachMaxIn = &HE
        TeachMinIn = &HF
        AiCalibration = &H10
    End Enum
#End Region

End Class
