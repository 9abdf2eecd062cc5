' Shared helpers for a clinical entry program: they fill combo boxes from lookup tables, look up
' patient, doctor and insurance records, run age and duplicate-prescription checks, claim a
' patient's chart for one computer, create the working tables and write login access log rows.
' Almost every lookup builds SQL text, escapes each text value with SqlText, runs it through
' My_SELECT or My_EXECUTE on the shared myCon connection against the WSREC.DBDir database, and
' then drops the DataTable. State shared with the rest of the program lives in WSREC, COMNAME,
' COMIP and the module field Gum, and some routines write back into WSREC. ChartUsing claims a
' chart for this computer and ChartUsingDelete releases it.
Imports pelnodexCalculateStructure.clsCalculateStructure
Imports pelnodexModels
Imports pelnodexModCommon
Imports pelnodexModCommon.modCommon
Imports pelnodexVarSetup.clsVarSetup
Imports FarPoint.Win.Spread
Imports System.Runtime.CompilerServices
Imports System.Runtime.InteropServices
Imports System.Linq
Module modByEntry
    '** 금사명 Class
    Public Gum As GumsaMyung

    ''' <summary>
    ''' Native Windows timer giving milliseconds since the system started, as an unsigned 32-bit
    ''' count that wraps back to zero after about 49.7 days.
    ''' </summary>
    Public Declare Function timeGetTime Lib "winmm.dll" () As UInteger

    ''' <summary>
    ''' Native label printer entry points; the Function declarations return a Boolean result, and
    ''' because Declare carries no Unicode modifier, String arguments are marshalled as ANSI text.
    ''' </summary>
    Public Declare Function ConnectPrinter Lib "bxllib.dll" (ByVal szPrinterName As String) As Boolean
    Public Declare Function DisconnectPrinter Lib "bxllib.dll" () As Boolean
    Public Declare Function Print1DBarcode Lib "bxllib.dll" (ByVal nHorizontalPos As Integer, ByVal nVerticalPos As Integer, ByVal nBarcodeType As Integer, ByVal nNarrowBarWidth As Integer, ByVal nWideBarWidth As Integer, ByVal nBarcodeHeight As Integer, ByVal nRotation As Integer, ByVal bHRI As Boolean, ByVal pData As String) As Boolean
    Public Declare Function PrintDeviceFont Lib "bxllib.dll" (ByVal nHorizontalPos As Integer, ByVal nVerticalPos As Integer, ByVal nFontName As Integer, ByVal nHorizontalMulti As Integer, ByVal nVerticalMulti As Integer, ByVal nRotation As Integer, ByVal bBold As Boolean, ByVal szText As String) As Boolean
    Public Declare Function PrintTrueFont Lib "bxllib.dll" (ByVal nXPos As Integer, ByVal nYPos As Integer, ByVal strFontName As String, ByVal nFontSize As Integer, ByVal nRotaion As Integer, ByVal bItalic As Boolean, ByVal bBold As Boolean, ByVal bUnderline As Boolean, ByVal strText As String) As Boolean
    Public Declare Function SetConfigOfPrinter Lib "bxllib.dll" (ByVal nSpeed As Integer, ByVal nDensity As Integer, ByVal nOrientation As Integer, ByVal bAutoCut As Boolean, ByVal nCuttingPeriod As Integer, ByVal bBackFeeding As Boolean) As Boolean
    Public Declare Function Prints Lib "bxllib.dll" (ByVal nLabelSet As Integer, ByVal nCopiesOfEachLabel As Integer) As Boolean
    Public Declare Function SetPaper Lib "bxllib.dll" (ByVal nHorizontalMagin As Integer, ByVal nVerticalMargin As Integer, ByVal nPaperWidth As Integer, ByVal nPaperLength As Integer, ByVal nMediaType As Integer, ByVal nOffSet As Integer, ByVal nGapLengthORThicknessOfBlackLine As Integer) As Boolean
    Public Declare Function ClearBuffer Lib "bxllib.dll" () As Boolean
    Public Declare Function PrintBlock Lib "bxllib.dll" (ByVal nHorizontalStartPos As Integer, ByVal nVerticalStartPos As Integer, ByVal nHorizontalEndPos As Integer, ByVal nVerticalEndPos As Integer, ByVal nOption As Integer, ByVal nThickness As Integer) As Boolean
    Public Declare Function PrintDirect Lib "bxllib.dll" (ByVal pDirectData As String, ByVal nDataSize As Integer) As Boolean
    Public Declare Sub DisplayDllVersion Lib "bxllib.dll" ()
    Public Declare Function StartLabel Lib "bxllib.dll" () As Boolean
    Public Declare Sub EndLabel Lib "bxllib.dll" ()

    '****************** LOGIN ACCESS LOG Record Initialize Start *****************
    '******************************************************************************
    Private Declare Function SetWindowPos Lib "user32" (ByVal hWnd As Long, ByVal hWndInsertAfter As Long, ByVal X As Long, ByVal Y As Long, ByVal cx As Long, ByVal cy As Long, ByVal wFlags As Long) As Long

    '****************** LOGIN ACCESS LOG Record Initialize End *******************
    '******************************************************************************
    Public Sub lalRecordClear(ByRef lalR As loginAccLogRecord)
        ' The record is a Structure, so it must be passed ByRef; clearing a ByVal copy would leave
        ' the caller's fields untouched. Every field is reset, so a reused record carries nothing
        ' over from its last use.
        lalR.Auto = 0
        lalR.llAuto = 0
        lalR.Ymd = ""
        lalR.User = ""
        lalR.Name = ""

        lalR.Computer = ""
        lalR.computerIP = ""
        lalR.Program = ""
        lalR.Kind = ""
        lalR.kindName = ""

        lalR.Chart = ""
        lalR.Suname = ""
        lalR.Sex = ""
        lalR.birthDay = ""
        lalR.Etc1 = ""

        lalR.Etc2 = ""
        lalR.Etc3 = ""
        lalR.Etc4 = ""
        lalR.Etc5 = ""
    End Sub


    '****************** LOGIN ACCESS LOG Record Initialize End *******************
    '******************************************************************************

    Public Sub GumSaName()
        ' Clears all ten slots, then copies each configured name from WSREC, falling back to the
        ' letters A through J in slot order when a setting is empty; for example an empty
        ' WSREC.KichoGum3 leaves slot 3 as D. A Nothing setting compares equal to an empty string
        ' in VB, so it falls back too.
        Gum.Initialize()
        If WSREC.KichoGum0 <> "" Then Gum.KichoGum0 = WSREC.KichoGum0 Else Gum.KichoGum0 = "A"
        If WSREC.KichoGum1 <> "" Then Gum.KichoGum1 = WSREC.KichoGum1 Else Gum.KichoGum1 = "B"
        If WSREC.KichoGum2 <> "" Then Gum.KichoGum2 = WSREC.KichoGum2 Else Gum.KichoGum2 = "C"
        If WSREC.KichoGum3 <> "" Then Gum.KichoGum3 = WSREC.KichoGum3 Else Gum.KichoGum3 = "D"
        If WSREC.KichoGum4 <> "" Then Gum.KichoGum4 = WSREC.KichoGum4 Else Gum.KichoGum4 = "E"

        If WSREC.KichoGum5 <> "" Then Gum.KichoGum5 = WSREC.KichoGum5 Else Gum.KichoGum5 = "F"
        If WSREC.KichoGum6 <> "" Then Gum.KichoGum6 = WSREC.KichoGum6 Else Gum.KichoGum6 = "G"
        If WSREC.KichoGum7 <> "" Then Gum.KichoGum7 = WSREC.KichoGum7 Else Gum.KichoGum7 = "H"
        If WSREC.KichoGum8 <> "" Then Gum.KichoGum8 = WSREC.KichoGum8 Else Gum.KichoGum8 = "I"
        If WSREC.KichoGum9 <> "" Then Gum.KichoGum9 = WSREC.KichoGum9 Else Gum.KichoGum9 = "J"
    End Sub


    Public Sub MCombox_Bsbase(ComObj As Object)
        ' Binds station codes to station names for bsbase rows with index 1. Station codes become
        ' dictionary keys, so two rows with the same code make Dictionary.Add throw, and an empty
        ' result leaves the control with whatever source it had before.
        Dim DR As DataTable = New DataTable()
        Dim SQL As String = ""

        SQL = ""
        SQL = SQL & ControlChars.Lf & "SELECT bsb_station, bsb_stationname"
        SQL = SQL & ControlChars.Lf & "FROM bsbase"
        SQL = SQL & ControlChars.Lf & "WHERE bsb_index =  '1'"

        ' My_SELECT runs the text against the WSREC.DBDir database and returns a DataTable, and
        ' the Rows.Count test below decides whether the control is touched at all.
        DR = My_SELECT(myCon, SQL, WSREC.DBDir)
        If DR.Rows.Count > 0 Then
            Dim data = New Dictionary(Of String, String)()
            For Each Rw As DataRow In DR.Rows
                data.Add(Rw("bsb_station"), Rw("bsb_stationname"))
            Next
            '*************************************************************/
            With ComObj
                ' Wrapping the dictionary in a BindingSource exposes its KeyValuePair items, which
                ' is why the display and value members are the literal property names Value and
                ' Key; the other combo helpers bind the same way.
                .DataSource = New BindingSource(data, Nothing)          ' 데이타 셋팅
                .DisplayMember = "Value"                                ' DisplayMember 필드명 지정
                .ValueMember = "Key"                                    ' valueMember 필드명 지정
            End With
            '*************************************************************/
        End If
        DR = Nothing
    End Sub

    Public Sub MCombox_Group(ComObj As Object)
        ' Lists the subcodes of kt group 48: characters 3 and 4 of kt_code become the key and the
        ' group's own 00 entry is left out, so a kt_code starting 4803 gives key 03. There is no
        ' ORDER BY, so item order is whatever the database returns; a duplicate key makes Add
        ' throw, and an empty result leaves the control as it was.
        Dim DR As DataTable = New DataTable()
        Dim SQL As String = ""

        SQL = ""
        SQL = SQL & ControlChars.Lf & "Select substring(kt_code, 3,2) as kt_code, kt_myung"
        SQL = SQL & ControlChars.Lf & "from kt"
        SQL = SQL & ControlChars.Lf & "WHERE substring(kt_code,1,2) = '48'"
        SQL = SQL & ControlChars.Lf & "AND substring(kt_code, 3,2) <> '00'"

        DR = My_SELECT(myCon, SQL, WSREC.DBDir)
        If DR.Rows.Count > 0 Then
            Dim data = New Dictionary(Of String, String)()
            For Each Rw As DataRow In DR.Rows
                data.Add(Rw("kt_code"), Rw("kt_myung"))
            Next
            '*************************************************************/
            With ComObj
                .DataSource = New BindingSource(data, Nothing)          ' 데이타 셋팅
                .DisplayMember = "Value"                                ' DisplayMember 필드명 지정
                .ValueMember = "Key"                                    ' valueMember 필드명 지정
            End With
            '*************************************************************/
        End If
        DR = Nothing
    End Sub

    '----------------------------------------------------------------------' 
    ' 담당의 combobox에 데이터를 Display
    ' Hanbang - 한방여부
    ' Listall - 리스트에 00  전체 추가여부
    '----------------------------------------------------------------------' 
    Public Sub MCombox_Doctor(ComObj As Object, Ymd As String, Optional All As Boolean = False,
                                Optional Hanbang As Boolean = False, Optional Listall As Boolean = False)
        ' The data source is cleared first, so when no doctor matches, the control ends up empty
        ' instead of keeping an earlier list.
        ComObj.DataSource = Nothing
        Dim DR As DataTable = New DataTable()
        Dim SQL As String = ""

        SQL = ""
        SQL = SQL & ControlChars.Lf & "SELECT DISTINCT  doctor_code as Code, doctor_myung as Myung"
        SQL = SQL & ControlChars.Lf & "FROM doctor"
        ' A doctor counts as active on Ymd when hired on or before it and either has no stop date
        ' or one on or after it; the dates are compared as strings, so Ymd must use the same
        ' yyyyMMdd layout as the stored columns.
        SQL = SQL & ControlChars.Lf & "  WHERE ((doctor_jungji = '' AND doctor_ymd <= '" & SqlText(Ymd) & "' ) "        '//퇴직일없거나 입사일이전
        SQL = SQL & ControlChars.Lf & "    OR ( doctor_jungji <> '' AND doctor_ymd <= '" & SqlText(Ymd) & "' AND doctor_jungji >= '" & SqlText(Ymd) & "' ))"       '//퇴직일 입사일이전 퇴직일 처방일자 (또는 퇴직일 입사일이전 퇴직일 공란)
        ' All skips the department split; otherwise department codes below 80 form the non-Hanbang
        ' set and 80 and above the Hanbang set, compared as text.
        If All = False Then
            If Hanbang = False Then
                SQL = SQL & ControlChars.Lf & " AND doctor_Kwamok < '80'"
            Else
                SQL = SQL & ControlChars.Lf & " AND doctor_Kwamok >= '80'"
            End If
        End If
        SQL = SQL & ControlChars.Lf & "ORDER BY doctor_code"

        DR = My_SELECT(myCon, SQL, WSREC.DBDir)
        If DR.Rows.Count > 0 Then
            Dim data = New Dictionary(Of String, String)()
            ' The optional 00 entry is added before any doctor, so it becomes item 0 and therefore
            ' the default selection below.
            If Listall = True Then
                data.Add("00", "00 전체")
            End If
            For Each Rw As DataRow In DR.Rows
                ' DISTINCT covers code and name together, so one code can come back twice with
                ' different names; this check keeps the first row returned for that code instead
                ' of letting Add throw on the duplicate key.
                If data.Keys.Contains(Rw("Code")) = False Then
                    data.Add(Rw("Code"), Rw("Code") & " " & Rw("Myung"))
                End If
            Next
            '*************************************************************/
            With ComObj
                .DataSource = New BindingSource(data, Nothing)          ' 데이타 셋팅
                .DisplayMember = "Value"                                ' DisplayMember 필드명 지정
                .ValueMember = "Key"                                    ' valueMember 필드명 지정
                ' Item 0 is the 00 entry when Listall is True, otherwise the lowest doctor code.
                .SelectedIndex = 0
            End With
            '*************************************************************/
        End If
        DR = Nothing
    End Sub

    Public Sub MCombox_Saup(ComObj As Object, LabObj As Object, Optional tHanbang As Boolean = False)
        ' Lists the distinct business codes of either the Hanbang or the non-Hanbang doctors,
        ' split at department code 80 as in MCombox_Doctor.
        Dim DR As DataTable = New DataTable()
        Dim SQL As String = ""

        SQL = ""
        SQL = SQL & ControlChars.Lf & "SELECT DISTINCT doctor_saup"
        SQL = SQL & ControlChars.Lf & "FROM doctor "
        If tHanbang = True Then
            SQL = SQL & ControlChars.Lf & " WHERE doctor_kwamok >= '80' "
        Else
            SQL = SQL & ControlChars.Lf & " WHERE doctor_kwamok < '80' "
        End If
        SQL = SQL & ControlChars.Lf & " ORDER BY doctor_saup ASC "
        DR = My_SELECT(myCon, SQL, WSREC.DBDir)

        ' With no rows only the combo box is hidden; LabObj keeps whatever visibility it had.
        If DR.Rows.Count = 0 Then
            With ComObj
                .Visible = False
            End With
            Exit Sub
        End If

        Dim data = New Dictionary(Of String, String)()
        For Each Rw As DataRow In DR.Rows
            ' The keys come from a DISTINCT query, so each appears once and Add cannot clash; the
            ' shown text is the code followed by a fixed suffix.
            data.Add(Rw("doctor_saup"), Rw("doctor_saup") & " 사업자")
        Next
        '*************************************************************/
        With ComObj
            .DataSource = New BindingSource(data, Nothing)          ' 데이타 셋팅
            .DisplayMember = "Value"                                ' DisplayMember 필드명 지정
            .ValueMember = "Key"                                    ' valueMember 필드명 지정
            ' Because of the ORDER BY, item 0 is the lowest business code.
            .SelectedIndex = 0
        End With
        '*************************************************************/
        '구분이 1개만 있는 경우 사업자구분 변경불가하도록 
        If DR.Rows.Count = 1 Then
            With LabObj
                .Visible = False
            End With
            With ComObj
                .Visible = False
            End With
        Else
            With LabObj
                .Visible = True
            End With
            With ComObj
                .Visible = True
            End With
        End If
        DR = Nothing
    End Sub

    '----------------------------------------------------------------------' 
    '본관 관별 Display
    '----------------------------------------------------------------------' 
    Public Sub MCombox_Kwamok(ComObj As Object)
        ' Lists the department subcodes of kt group 16, ordered by kt_code and without the group's
        ' 00 entry; KwamokQuery reads department names from the same group.
        Dim DR As DataTable = New DataTable()
        Dim SQL As String = ""

        SQL = ""
        SQL = SQL & ControlChars.Lf & "SELECT mid(kt_code, 3,2) as Code, kt_myung as Myung"
        SQL = SQL & ControlChars.Lf & "FROM kt"
        SQL = SQL & ControlChars.Lf & "WHERE mid(kt_code,1,2) = '16'"
        SQL = SQL & ControlChars.Lf & " AND mid(kt_code, 3,2) <> '00'"
        SQL = SQL & ControlChars.Lf & "ORDER BY kt_code"

        DR = My_SELECT(myCon, SQL, WSREC.DBDir)
        If DR.Rows.Count > 0 Then
            Dim data = New Dictionary(Of String, String)()
            For Each Rw As DataRow In DR.Rows
                data.Add(Rw("Code"), Rw("Myung"))
            Next
            '*************************************************************/
            With ComObj
                .DataSource = New BindingSource(data, Nothing)          ' 데이타 셋팅
                .DisplayMember = "Value"                                ' DisplayMember 필드명 지정
                .ValueMember = "Key"                                    ' valueMember 필드명 지정
                ' SelectedIndex -1 leaves nothing chosen, unlike the doctor and business boxes,
                ' which select item 0.
                .SelectedIndex = -1
            End With
            '*************************************************************/
        End If
        DR = Nothing
    End Sub

    Public Function Bstrim(Str As String, Gu As Integer) As String
        ' Gu 0 splits the text into 3, 4 and 2 characters joined by slashes, so ABCDEFGHI becomes
        ' ABC/DEFG/HI. Gu 1 reads characters 5 to 7 as a number and pads it to three digits before
        ' the literal suffix, so 12 becomes 012 plus the suffix. Any other Gu, and an empty
        ' string, come back unchanged; under Gu 1, non-numeric characters 5 to 7 make CInt throw.
        If Str <> "" Then
            If Gu = 0 Then
                Str = Left(Str, 3) & "/" & Mid(Str, 4, 4) & "/" & Mid(Str, 8, 2)
            ElseIf Gu = 1 Then
                Str = Format(CInt(Mid(Str, 5, 3)), "000호")
            End If
        End If
        Bstrim = Str
    End Function

    Public Function FindControlByName(ControlName As String, CurrentControl As Control) As Control
        ' Depth-first search: each child is tested, then its own children are searched before the
        ' next sibling, so the first match in that order wins. The starting container itself is
        ' never tested, and Nothing comes back when no descendant has the name.
        For Each FoundControl As Control In CurrentControl.Controls
            If FoundControl.Name = ControlName Then
                FindControlByName = FoundControl
                Exit Function
            Else
                FoundControl = FindControlByName(ControlName, FoundControl)
                If FoundControl IsNot Nothing Then
                    FindControlByName = FoundControl
                    Exit Function
                End If
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns the stored colour text for this Jinchal and ysCode pair, or 000000 when none is
    ''' stored, which ConvertToRbg turns into black.
    ''' </summary>
    Public Function YsColorRead(Jinchal As String, ysCode As String) As String
        Dim SQL As String = ""
        Dim DR As DataTable = New DataTable()
        Dim rtn As String = ""

        SQL = ""
        SQL = SQL & ControlChars.Lf & "SELECT yc_color FROM yscolor "
        SQL = SQL & ControlChars.Lf & "WHERE yc_jinchal = '" & SqlText(Jinchal) & "' "
        SQL = SQL & ControlChars.Lf & "  AND yc_code = '" & SqlText(ysCode) & "' "
        DR = My_SELECT(myCon, SQL, WSREC.DBDir)
        If DR.Rows.Count = 0 Then
            rtn = "000000"
        Else
            ' Only the first row is read; appending an empty string turns a DBNull colour into
            ' text before Trim instead of throwing.
            rtn = Trim(DR.Rows(0)("yc_color") & "")
        End If

        DR = Nothing
        YsColorRead = rtn
    End Function

    Public Function ConvertToRbg(HexColor As String) As Color
        Dim nagab As String = ""
        Dim bluel As String = ""

        ' The # prefix is optional. Characters 1-2, 3-4 and 5-6 are read as hexadecimal red, green
        ' and blue, so #FF8000 gives 255, 128, 0; a pair missing from a short string reads as 0.
        HexColor = Replace(HexColor, "#", "")
        Dim reds As String = Val("&H" & Mid(HexColor, 1, 2))
        nagab = Val("&H" & Mid(HexColor, 3, 2))
        bluel = Val("&H" & Mid(HexColor, 5, 2))

        ConvertToRbg = Color.FromArgb(reds, nagab, bluel)
    End Function


    Public Function ComputerSeek(Bu As String, Optional seBu As String = "") As String
        Dim SQL As String = ""
        Dim DR As DataTable = New DataTable()
        Dim rtn As String = ""
        SQL = ""
        SQL = SQL & ControlChars.Lf & "SELECT computer_name"
        SQL = SQL & ControlChars.Lf & "FROM computer "
        ' computer_bigo is read as two-character fields, and the first must equal Bu. A non-blank
        ' seBu narrows the match only for Bu 06, where field two must equal it, and for Bu 11,
        ' where any of fields two, three or four may; for any other Bu, seBu is ignored. For
        ' example, bigo 11030507 matches Bu 11 with seBu 05. The result is the first row's name,
        ' or an empty string, and the query has no ORDER BY.
        SQL = SQL & ControlChars.Lf & "WHERE LEFT(computer_bigo, 2) = '" & SqlText(Bu) & "' "
        If Trim(seBu) <> "" Then
            Select Case Trim(Bu)
                Case "06"       '//검사실
                    SQL = SQL & ControlChars.Lf & "  AND MID(computer_bigo, 3, 2) = '" & SqlText(seBu) & "' "
                Case "11"       '//병동
                    SQL = SQL & ControlChars.Lf & "  AND ( MID(computer_bigo, 3, 2) = '" & SqlText(seBu) & "' "
                    SQL = SQL & ControlChars.Lf & "     OR MID(computer_bigo, 5, 2) = '" & SqlText(seBu) & "' "
                    SQL = SQL & ControlChars.Lf & "     OR MID(computer_bigo, 7, 2) = '" & SqlText(seBu) & "' ) "
            End Select
        End If
        DR = My_SELECT(myCon, SQL, WSREC.DBDir)
        If DR.Rows.Count = 0 Then
            rtn = ""
        Else
            rtn = Trim(DR.Rows(0)("computer_name") & "")
        End If
        DR = Nothing
        ComputerSeek = rtn
    End Function

    Public Function wjBirthSeek(Chart As String, Optional ByRef Sex As String = "") As String
        Dim DR As DataTable = New DataTable()
        Dim SQL As String = ""
        Dim rtn As String = ""

        SQL = ""
        ' Sex is ByRef and is overwritten on both paths; it is cleared along with the result when
        ' the chart is not found.
        SQL = SQL & ControlChars.Lf & "SELECT wj_birthday, wj_sex"
        SQL = SQL & ControlChars.Lf & "FROM wj "
        SQL = SQL & ControlChars.Lf & "WHERE wj_chart = '" & SqlText(Chart) & "' "
        DR = My_SELECT(myCon, SQL, WSREC.DBDir)
        If DR.Rows.Count = 0 Then
            Sex = "" : rtn = ""
        Else
            Sex = Trim(DR.Rows(0)("wj_sex") & "")
            rtn = Trim(DR.Rows(0)("wj_birthday") & "")
        End If
        DR = Nothing
        wjBirthSeek = rtn
    End Function

    Public Sub KichoTableCreate()
        ' Calls TableCreate for each working table in the WSREC.DBDir database; the groups inside
        ' If blocks are created only when their WSREC setting is on, for example the ak table only
        ' when Jaboyn is True.
        TableCreate(myCon, "", WSREC.DBDir, "wj")        'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "bh")        'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "sw")        'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "it")        'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "ich")       'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "bsh")       'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "itlog")        'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "ichlog")        'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "bshlog")        'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "suga")      'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "ys")        'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "jk")        'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "ysquery")        'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "yj")        'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "yK")       'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "ysrep")        'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "groupbase")      '그룹의 원무그룹에서 마스터 및 환자 그룹의 정보.
        TableCreate(myCon, "", WSREC.DBDir, "mc")        'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "mce")        'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "mcc")        'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "kt")        'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "sk")       'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "skquery")        'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "doctor")      'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "br")       'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "auth")       'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "bs")       'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "bsbase")       'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "gh")      'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "jh")       'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "jd")       'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "sd")       'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "pt")       'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "yb")       'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "ye")       'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "kc")       'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "gd01")       'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "gd02")       'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "gd03")       'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "gd04")       'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "gd05")       'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "gd09")       'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "ptlist")       'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "ptprogress")       'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "ptcodelist")       'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "instrorder")       'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "instrorderlist")       'TABLE 생성 
        ' UCase makes this test case-insensitive, so Setup153 set to Y or y both create the table.
        If UCase(WSREC.Setup153) = "Y" Then TableCreate(myCon, "", WSREC.DBDir, "ptschedule")       'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "breport")       'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "me")       'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "member")       'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "sjc")       'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "dr")       'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "ca")       'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "cap")       'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "ct")       'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "dp")       'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "dur")       'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "yscolor")       'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "inroll")       'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "kor")       'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "fd")        'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "odr")       'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "consult")        'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "so")        'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "kgs")        'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "labbase")        'TABLE 생성 
        '혈액상용구
        If UCase(Trim(WSREC.Setup75)) = "Y" Then        '혈액상용구
            ' Setup75 is trimmed before the Y test, so surrounding spaces in the setting still
            ' switch this group on.
            TableCreate(myCon, "", WSREC.DBDir, "barlit")        'TABLE 생성 
            TableCreate(myCon, "", WSREC.DBDir, "blwait")        'TABLE 생성 
            TableCreate(myCon, "", WSREC.DBDir, "bloodout")        'TABLE 생성 
            TableCreate(myCon, "", WSREC.DBDir, "labinterface")        'TABLE 생성 
            TableCreate(myCon, "", WSREC.DBDir, "labintfresult")        'TABLE 생성 
        End If
        If WSREC.Jaboyn = True Then
            TableCreate(myCon, "", WSREC.DBDir, "ak")       'TABLE 생성 
        End If
        TableCreate(myCon, "", WSREC.DBDir, "addorder")       'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "jsd")       'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "sung")       'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "medilist")        'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "ingchart")       'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "computer")       'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "ttsorder")       'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "cc")       'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "progressnote")        '불러오기
        TableCreate(myCon, "", WSREC.DBDir, "nsptr")        '불러오기
        TableCreate(myCon, "", WSREC.DBDir, "misu")       'TABLE 생성 
        If UCase(WSREC.Setup104) = "Y" Then
            TableCreate(myCon, "", WSREC.DBDir, "adllist")       'TABLE 생성 
            TableCreate(myCon, "", WSREC.DBDir, "adrg")       'TABLE 생성 
            TableCreate(myCon, "", WSREC.DBDir, "ltcdrglist")       'TABLE 생성 
        End If
        '작은 책자 때문에 
        TableCreate(myCon, "", WSREC.DBDir, "tbjbd43")        '요양기관
        TableCreate(myCon, "", WSREC.DBDir, "tbjbd46")        '대상자상병 : 건강보험 ,병역, 국가유공자, 산재, 2011년11월이전
        TableCreate(myCon, "", WSREC.DBDir, "tbjbd44")        '대상자상병 : 의료급여
        TableCreate(myCon, "", WSREC.DBDir, "tbjbd47")        '연령별 금기
        TableCreate(myCon, "", WSREC.DBDir, "tbjbd48")        '급여 구분
        TableCreate(myCon, "", WSREC.DBDir, "tbjbd52")        '명칭마스터
        TableCreate(myCon, "", WSREC.DBDir, "tbjbd55")        '건강보험 병역, 국가유공자, 산재, 2011년11월이전
        TableCreate(myCon, "", WSREC.DBDir, "tbjbd56")        '의료급여
        TableCreate(myCon, "", WSREC.DBDir, "tbjbd63")        '상병적용
        TableCreate(myCon, "", WSREC.DBDir, "durreason")        'TABLE 생성 

        TableCreate(myCon, "", WSREC.DBDir, "medindate")        'TABLE 생성 
        '2013.10.15
        TableCreate(myCon, "", WSREC.DBDir, "nmessage2")
        TableCreate(myCon, "", WSREC.DBDir, "nmessage4")

        '//진료장애연속입력창
        TableCreate(myCon, "", WSREC.DBDir, "nmsgdis")      'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "ptlist")      'TABLE 생성 
        '//처방
        TableCreate(myCon, "", WSREC.DBDir, "durlist")      'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "durreasonlist")      'TABLE 생성 
        '//처방전 경량처방간편입력
        TableCreate(myCon, "", WSREC.DBDir, "ysformula")      'TABLE 생성 
        '//수술기록지60 - 수술건명별 /수지목록
        If UCase(Left(WSREC.Setup211, 1)) = "Y" Then
            ' Only the first character of Setup211 is tested, so any value starting with Y or y
            ' enables this group.
            TableCreate(myCon, "", WSREC.DBDir, "irinfo")      'TABLE 생성 
            TableCreate(myCon, "", WSREC.DBDir, "irpckind")      'TABLE 생성 
            TableCreate(myCon, "", WSREC.DBDir, "irpcroot")      'TABLE 생성 
            TableCreate(myCon, "", WSREC.DBDir, "irpcpart")      'TABLE 생성 
            TableCreate(myCon, "", WSREC.DBDir, "irpcvolm")      'TABLE 생성 
            TableCreate(myCon, "", WSREC.DBDir, "irlotno")      'TABLE 생성 
        End If
        '//정신과 사회복지 to 정신과행동양식관찰표    
        TableCreate(myCon, "", WSREC.DBDir, "besikcode")      'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "besiklist")      'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "vs")      'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "md")      'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "hmd")      'TABLE 생성 

        TableCreate(myCon, "", WSREC.DBDir, "ns")      'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "nstpr")      'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "ntp")      'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "ntpcode")      'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "ntps")      'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "vslog")      'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "mdlog")      'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "hmdlog")      'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "nslog")      'TABLE 생성 

        TableCreate(myCon, "", WSREC.DBDir, "nsiosheet")      'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "drgreport")      'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "sdr")      'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "pstatus")      'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "progset")      'TABLE 생성 
        TableCreate(myCon, "", WSREC.DBDir, "stayoverlist")      'TABLE 생성 '장기체류심사
        TableCreate(myCon, "", WSREC.DBDir, "dementiaresultlist")      'TABLE 생성 '치매 환자간이 상태 결과조사지 psycho 202209
    End Sub


    Public Function DurAgeNot(Sungbun As String, yCode As String, Ymd As String) As Boolean
        ' True when tbjbd47 holds a row for this ingredient code and drug code whose validity
        ' range covers Ymd. BETWEEN includes both ends and compares text, so Ymd must use the same
        ' date layout as adpt_fr_dt and adpt_to_dt.
        Dim DR As DataTable = New DataTable()
        Dim rtn As Boolean
        Dim SQL As String = ""
        SQL = ""
        SQL = SQL & ControlChars.Lf & "SELECT medc_cd"
        SQL = SQL & ControlChars.Lf & "FROM tbjbd47 "
        SQL = SQL & ControlChars.Lf & "WHERE gnl_nm_cd = '" & SqlText(Sungbun) & "' "
        SQL = SQL & ControlChars.Lf & " AND '" & SqlText(Ymd) & "' BETWEEN adpt_fr_dt AND adpt_to_dt "
        SQL = SQL & ControlChars.Lf & " AND medc_cd = '" & SqlText(yCode) & "' "
        SQL = SQL & ControlChars.Lf & "ORDER BY medc_cd "

        DR = My_SELECT(myCon, SQL, WSREC.DBDir)
        If DR.Rows.Count = 0 Then
            rtn = False
        Else
            rtn = True
        End If
        DurAgeNot = rtn
    End Function

    '----------------------------------------------------------------------' 
    ' 연령금기 체크
    ' Jumin       - 주민번호
    ' spcAge      - 금기 연령
    ' spcAgeUnit  - 연령 단위
    '----------------------------------------------------------------------' 
    Public Function DurAgeCheck(Ymd As String, Jumin As String, spcAge As Double, spcAgeUnit As String, yCode As String,
                                ysMyung As String, ByRef durMessage As String, Optional jyMessage As String = "") As Boolean
        Dim rtn As Boolean
        Dim birthYmd As String = ""
        Dim sexGu As String = ""
        Dim limitYmd As String = ""

        ' durMessage is cleared first, so it is empty whenever the result is False.
        durMessage = ""
        birthYmd = Left(Jumin, 6)
        sexGu = Mid(Jumin, 7, 1)
        ' Jumin must start with YYMMDD: a blank or 000000 prefix, a month outside 01-12 or a day
        ' outside 01-31 ends the check with False and no message.
        If Trim(birthYmd) = "" Or Trim(birthYmd) = "000000" Or Not (Mid(birthYmd, 3, 2) > "00" And Mid(birthYmd, 3, 2) < "13") Or Not (Mid(birthYmd, 5, 2) > "00" And Mid(birthYmd, 5, 2) < "32") Then
            rtn = False
        Else
            ' The seventh character picks the century: 0 or 9 gives 18, and 3, 4, 7 or 8 gives 20.
            ' Any other character, including a blank, gives 19, so YYMMDD followed by 3 becomes
            ' 20YYMMDD.
            If Trim(sexGu) = "0" Or Trim(sexGu) = "9" Then
                birthYmd = "18" & birthYmd
            ElseIf Trim(sexGu) = "3" Or Trim(sexGu) = "4" Then
                birthYmd = "20" & birthYmd
            ElseIf Trim(sexGu) = "7" Or Trim(sexGu) = "8" Then
                birthYmd = "20" & birthYmd
            Else
                birthYmd = "19" & birthYmd
            End If

            ' A prefix that passes the range checks but is not a real day, such as day 31 in a
            ' 30-day month, fails here and also returns False.
            If IsDate(Dtrim(birthYmd)) = False Then
                rtn = False
            Else
                ' The limit date is the birth date plus spcAge weeks, months or years (spcAge + 1
                ' years for unit 6, so the whole year of age N counts). With unit 3
                ' and spcAge 6 the limit is the sixth birthday, so a Ymd one day before it is
                ' flagged and the birthday itself is not.
                Select Case Trim(spcAgeUnit)
                    Case "1"        '//주
                        limitYmd = Format(DateAdd("ww", spcAge, Dtrim(birthYmd)), "yyyyMMdd")
                    Case "2"        '//개월
                        limitYmd = Format(DateAdd("m", spcAge, Dtrim(birthYmd)), "yyyyMMdd")
                    Case "3"        '//세 미만
                        limitYmd = Format(DateAdd("yyyy", spcAge, Dtrim(birthYmd)), "yyyyMMdd")
                    Case "4"        '//세 이상
                        limitYmd = Format(DateAdd("yyyy", spcAge, Dtrim(birthYmd)), "yyyyMMdd")
                    Case "6"        '//세 이하
                        limitYmd = Format(DateAdd("yyyy", spcAge + 1, Dtrim(birthYmd)), "yyyyMMdd")
                End Select

                ' The result starts as False, so a spcAgeUnit outside 1, 2, 3, 4 and 6 never
                ' flags, and limitYmd stays empty.
                rtn = False
                ' Ymd is compared as text with limitYmd, which is always yyyyMMdd, so Ymd must be
                ' in that same 8-digit form for the order to hold.
                Select Case Trim(spcAgeUnit)
                    Case "1"
                        If Trim(Ymd) < Trim(limitYmd) Then
                            rtn = True
                            durMessage = ysMyung & "[" & yCode & "] 은(는) " & spcAge & "주 미만 연령금기입니다."
                        End If
                    Case "2"
                        If Trim(Ymd) < Trim(limitYmd) Then
                            rtn = True
                            durMessage = ysMyung & "[" & yCode & "] 은(는) " & spcAge & "개월 미만 연령금기입니다."
                        End If
                    Case "3"
                        If Trim(Ymd) < Trim(limitYmd) Then
                            rtn = True
                            durMessage = ysMyung & "[" & yCode & "] 은(는) " & spcAge & "세 미만 연령금기입니다."
                        End If
                    Case "4"
                        ' Unit 4 is the only rule that flags after the limit, and the test is
                        ' strict: on the exact date the patient turns spcAge years, Ymd equals
                        ' limitYmd and nothing is flagged, and from the next day on it is.
                        If Trim(Ymd) > Trim(limitYmd) Then
                            rtn = True
                            durMessage = ysMyung & "[" & yCode & "] 은(는) " & spcAge & "세 이상 연령금기입니다."
                        End If
                    Case "6"
                        If Trim(Ymd) < Trim(limitYmd) Then
                            rtn = True
                            durMessage = ysMyung & "[" & yCode & "] 은(는) " & spcAge & "세 이하 연령금기입니다."
                        End If
                End Select
            End If
        End If
        DurAgeCheck = rtn
    End Function

    '----------------------------------------------------------------------' 
    ' tbjbd46 : --대상자상병 : 건강보험 ,병역, 국가유공자, 산재, 2011년11월이전
    ' Sungbun - DUR 성분코드
    ' dSungbun - 성분코드  
    ' yCode    - 의약품코드
    ' Ymd      - 처방일자
    '----------------------------------------------------------------------' 
    Public Function DurNot(Sungbun As String, dSungbun As String, yCode As String, Ymd As String) As Boolean
        ' True when tbjbd46 lists this pair of codes for yCode with a validity range covering Ymd,
        ' both ends included. The pair is matched in one order only: Sungbun must be in dur_cd_a
        ' and dSungbun in dur_cd_b.
        Dim DR As DataTable = New DataTable()
        Dim rtn As Boolean
        Dim SQL As String = ""
        SQL = ""
        SQL = SQL & ControlChars.Lf & "SELECT medc_cd"
        SQL = SQL & ControlChars.Lf & "FROM tbjbd46 "
        SQL = SQL & ControlChars.Lf & "WHERE dur_cd_a = '" & SqlText(Sungbun) & "' "
        SQL = SQL & ControlChars.Lf & "  AND dur_cd_b = '" & SqlText(dSungbun) & "' "
        SQL = SQL & ControlChars.Lf & "  AND '" & SqlText(Ymd) & "' BETWEEN adpt_fr_dt AND adpt_to_dt "
        SQL = SQL & ControlChars.Lf & "  AND medc_cd = '" & SqlText(yCode) & "' "
        SQL = SQL & ControlChars.Lf & "ORDER BY medc_cd "

        DR = My_SELECT(myCon, SQL, WSREC.DBDir)
        If DR.Rows.Count = 0 Then
            rtn = False
        Else
            rtn = True
        End If
        DurNot = rtn
    End Function

    Public Function liquidToMedSeek(Sungbun As String, Ymd As String) As Boolean
        Dim DR As DataTable = New DataTable()
        Dim SQL As String = ""
        Dim yCode As String = ""
        Dim oldycode As String = ""
        Dim rtn As Boolean = False

        SQL = ""
        ' Candidate products share the first four characters and the seventh character of Sungbun,
        ' and also have one of the listed codes at positions 7 to 9; every listed code starts with
        ' A, so a Sungbun whose seventh character is not A finds nothing. Only price rows dated on
        ' or before Ymd are read.
        SQL = SQL & ControlChars.Lf & "SELECT * FROM yakga "
        SQL = SQL & ControlChars.Lf & "WHERE LEFT(ya_sungbun, 4) = '" & SqlText(Left(Sungbun, 4)) & "' "
        SQL = SQL & ControlChars.Lf & "  AND MID(ya_sungbun, 7, 1) = '" & SqlText(Mid(Sungbun, 7, 1)) & "' "
        SQL = SQL & ControlChars.Lf & "  AND MID(ya_sungbun, 7, 3) IN ( 'ATB', 'ACH', 'ACS', 'ACE', 'ATE', 'ATR', 'ACR' ) "
        SQL = SQL & ControlChars.Lf & "  AND ya_ymd <= '" & SqlText(Ymd) & "' "
        SQL = SQL & ControlChars.Lf & "ORDER BY ya_code ASC, ya_ymd DESC "
        DR = My_SELECT(myCon, SQL, WSREC.DBDir)
        If DR.Rows.Count = 0 Then
            rtn = False
        Else
            ' Rows come grouped by ya_code with the newest ya_ymd first, so the oldycode check
            ' reads only the newest row of each product. The result turns True as soon as one of
            ' those rows has ya_bigub equal to the literal in the test, and stays False otherwise.
            For i As Integer = 0 To DR.Rows.Count - 1
                yCode = Trim(DR.Rows(i)("ya_code") & "")
                If Trim(oldycode) <> Trim(yCode) Then
                    Dim ViewGu As String = Trim(Trim(DR.Rows(i)("ya_bigub") & ""))
                    If ViewGu = "급여" Then
                        rtn = True
                        Exit For
                    End If
                    oldycode = Trim(yCode)
                End If
            Next
        End If
        DR = Nothing

        liquidToMedSeek = rtn
    End Function

    '----------------------------------------------------------------------' 
    ' NMSGDIS 혹은 MSG.WJ 에서 상병영수증제출대상자 선정CODE
    ' Chart - 차트번호
    ' Jumin - 주민번호
    ' suname - 수진자명
    ' Ymd - 처방일자
    '----------------------------------------------------------------------' 
    Public Function gongsangSeek(Chart As String, Jumin As String, Suname As String, Ymd As String) As String
        ' Two lookups are made in order, and the first qualifying answer wins; anything else,
        ' including no matching record at all, gives 0.
        Dim rtn As String
        Dim nGongsang As String = ""

        '건강보험
        nGongsang = nMsgDisSeek("G", Jumin, Ymd, Suname)
        ' 4 and 7 are the only index G results that end the search; any other G result, including
        ' 0 for no record, falls through to the index 3 lookup, where C, E or F in either case is
        ' returned as stored.
        If Trim(nGongsang) = "4" Or Trim(nGongsang) = "7" Then
            rtn = nGongsang : GoTo GoSub1
        End If
        '2004.07.06 산재보험
        nGongsang = nMsgDisSeek("3", Jumin, Ymd, Suname)
        Select Case UCase(nGongsang)
            Case "C"        '//개인질병
                rtn = nGongsang : GoTo GoSub1
            Case "E"        '//통근재해
                rtn = nGongsang : GoTo GoSub1
            Case "F"        '//출퇴근재해
                rtn = nGongsang : GoTo GoSub1
        End Select
        rtn = "0"
        GoTo GoSub1
GoSub1:
        gongsangSeek = rtn
    End Function

    Public Function nMsgDisSeek(nInx As String, Jumin As String, Ymd As String, Optional Suname As String = "") As String
        Dim DR As DataTable = New DataTable()
        Dim SQL As String = ""
        Dim rtn As String = ""

        ' Only indexes 1, 3 and G (either case) are queried; any other value returns 0 without
        ' touching the database.
        If Trim(nInx) <> "1" And Trim(nInx) <> "3" And UCase(nInx) <> "G" Then
            rtn = "0" : GoTo GoSub1
        End If

        ' When BabyCheck finds several patients under this resident number, Suname is added as a
        ' filter so that the right patient's record is picked; an empty Suname then matches only
        ' rows with an empty name.
        Dim Gu As String = BabyCheck(Jumin, Ymd)

        SQL = ""
        SQL = SQL & ControlChars.Lf & "SELECT ndis_gongsang"
        SQL = SQL & ControlChars.Lf & "FROM nmsgdis "
        SQL = SQL & ControlChars.Lf & "WHERE ndis_index = '" & SqlText(nInx) & "' "
        SQL = SQL & ControlChars.Lf & "  AND ndis_jumin = " & Encryptsql(Jumin) & " " '2020.09.12 암호화
        If Trim(Gu) = "1" Then SQL = SQL & ControlChars.Lf & "  AND ndis_suname = '" & SqlText(Suname) & "' "
        ' A record is in force from ndis_symd inclusive up to ndis_eymd exclusive, and when
        ' several overlap, the newest start date wins.
        SQL = SQL & ControlChars.Lf & "  AND ndis_symd <= '" & SqlText(Ymd) & "' "
        SQL = SQL & ControlChars.Lf & "  AND ndis_eymd > '" & SqlText(Ymd) & "' "
        SQL = SQL & ControlChars.Lf & "ORDER BY ndis_symd DESC "
        DR = My_SELECT(myCon, SQL, WSREC.DBDir)
        If DR.Rows.Count = 0 Then
            rtn = "0"
        Else
            rtn = Trim(DR.Rows(0)("ndis_gongsang") & "")
        End If
        DR = Nothing

GoSub1:
        nMsgDisSeek = rtn
    End Function

    Public Sub KwamokQuery(ByRef KwamokMyung As String, Jinchal As String, Ymd As String)
        Dim DRDOCTOR As DataTable = New DataTable()
        Dim DRKT As DataTable
        Dim SQL As String = ""

        SQL = ""
        ' Finds the department of the doctor active on Ymd, newest hire date first, then its name
        ' among the kt group 16 entries. KwamokMyung is ByRef and keeps its incoming value when
        ' either lookup finds nothing, so a caller's preset value survives a failed lookup.
        SQL = SQL & ControlChars.Lf & "SELECT doctor_kwamok "
        SQL = SQL & ControlChars.Lf & "FROM doctor "
        SQL = SQL & ControlChars.Lf & "WHERE doctor_code = '" & SqlText(Jinchal) & "' "
        SQL = SQL & ControlChars.Lf & "  AND (( doctor_jungji = '' AND doctor_ymd <= '" & SqlText(Ymd) & "' ) "        '//퇴직일없거나 입사일이전
        SQL = SQL & ControlChars.Lf & "    OR ( doctor_jungji <> '' AND doctor_ymd <= '" & SqlText(Ymd) & "' AND doctor_jungji >= '" & SqlText(Ymd) & "' ))"      '//퇴직일 입사일이전 퇴직일 처방일자 (또는 퇴직일 입사일이전 퇴직일 공란)
        SQL = SQL & ControlChars.Lf & "ORDER BY doctor_ymd DESC "
        DRDOCTOR = My_SELECT(myCon, SQL, WSREC.DBDir)
        If DRDOCTOR.Rows.Count > 0 Then
            SQL = ""
            SQL = SQL & ControlChars.Lf & "SELECT kt_myung"
            SQL = SQL & ControlChars.Lf & "FROM kt "
            ' The kt entry is matched on the last two characters of kt_code, while MCombox_Kwamok
            ' keys on characters 3 and 4; the two agree for four-character codes.
            SQL = SQL & ControlChars.Lf & "WHERE RIGHT(kt_code, 2) = '" & DRDOCTOR.Rows(0)("doctor_kwamok") & "' "
            SQL = SQL & ControlChars.Lf & "AND LEFT(kt_code, 2) = '16' "
            SQL = SQL & ControlChars.Lf & "AND RIGHT(kt_code, 2) <> '00' "
            DRKT = My_SELECT(myCon, SQL, WSREC.DBDir)
            If DRKT.Rows.Count > 0 Then KwamokMyung = Trim(DRKT.Rows(0)("kt_myung"))
            DRKT = Nothing
        End If
        DRDOCTOR = Nothing
    End Sub

    Public Sub TextWeibgu(Gubun As String, ByRef Text As String)
        ' Only 1, after trimming, selects the first label; every other value, including empty,
        ' selects the other one.
        If Trim(Gubun) = "1" Then
            Text = "(입   원)"
        Else
            Text = "(외   래)"
        End If
    End Sub

    Public Sub TextYuhyung(Gubun As String, ByRef Text As String)
        ' Codes outside 04 to 09 leave Text exactly as the caller passed it.
        Select Case Trim(Gubun)
            Case "04"
                Text = "(보   험)"
            Case "05"
                Text = "(의료급여)"
            Case "06"
                Text = "(일   반)"
            Case "07"
                Text = "(자  보)"
            Case "08"
                Text = "(산  재)"
            Case "09"
                Text = "(보험100%)"
        End Select
    End Sub

    Public Sub TextTitle(Gubun As String, ByRef Title As String)
        ' Only 01 to 05 and 09 set a title; any other code leaves Title unchanged.
        Select Case Trim(Gubun)
            Case "01"
                Title = "약        국 처방내역"
            Case "02"
                Title = "주   사   실 처방내역"
            Case "03"
                Title = "검   사   실 처방내역"
            Case "04"
                Title = "물 리 치료실 처방내역"
            Case "05"
                Title = "방 사  선 실 처방내역"
            Case "09"
                Title = "방사선판독실 처방내역"
        End Select
    End Sub

    Public Sub ChartUsingDelete(Saup As String, Weibgu As String, Chart As String, Yuhyung As String,
                                  Jinchal As String, Ymd As String)
        Dim SQL As String = ""

        ' Releases the claims ChartUsing made from this computer. Rows are matched on Saup,
        ' Weibgu, Chart, Ymd and COMNAME only, so Yuhyung and Jinchal do not narrow the delete,
        ' and every claim this computer holds on that chart and day is removed at once.
        SQL = ""
        SQL = SQL & ControlChars.Lf & "DELETE FROM ingchart "
        SQL = SQL & ControlChars.Lf & "WHERE ing_saup = '" & SqlText(Saup) & "' "
        SQL = SQL & ControlChars.Lf & "  AND ing_weibgu = '" & SqlText(Weibgu) & "' "
        SQL = SQL & ControlChars.Lf & "  AND ing_chart = '" & SqlText(Chart) & "' "
        SQL = SQL & ControlChars.Lf & "  AND ing_ymd = '" & SqlText(Ymd) & "' "
        SQL = SQL & ControlChars.Lf & "  AND ing_comname = '" & SqlText(COMNAME) & "' "

        Call My_EXECUTE(myCon, SQL, WSREC.DBDir)
    End Sub

    Public Function wjSeek(Chart As String) As Boolean
        Dim DR As DataTable = New DataTable()
        Dim SQL As String = ""
        Dim rtn As Boolean

        ' True when any wj row has this chart number.
        SQL = ""
        SQL = SQL & ControlChars.Lf & "SELECT wj_chart FROM wj "
        SQL = SQL & ControlChars.Lf & "WHERE wj_chart = '" & SqlText(Chart) & "' "
        DR = My_SELECT(myCon, SQL, WSREC.DBDir)
        If DR.Rows.Count = 0 Then
            rtn = False
        Else
            rtn = True
        End If

        DR = Nothing
        wjSeek = rtn
    End Function

    Public Function disMsgSeek(Jumin As String, Ymd As String) As Boolean
        Dim DR As DataTable = New DataTable()
        Dim SQL As String = ""
        Dim rtn As Boolean

        ' True when any nmsgdis record for this resident number ends on or after Ymd, whatever its
        ' index or start date; the end date counts as inclusive here, while nMsgDisSeek treats it
        ' as exclusive.
        SQL = ""
        SQL = SQL & ControlChars.Lf & "SELECT * "
        SQL = SQL & ControlChars.Lf & "FROM nmsgdis "
        SQL = SQL & ControlChars.Lf & "WHERE ndis_jumin = " & Encryptsql(Jumin) & " " '2020.09.12 암호화
        SQL = SQL & ControlChars.Lf & "AND ndis_eymd >= '" & SqlText(Ymd) & "' "
        DR = My_SELECT(myCon, SQL, WSREC.DBDir)
        If DR.Rows.Count = 0 Then
            rtn = False
        Else
            rtn = True
        End If
        DR = Nothing
        disMsgSeek = rtn
    End Function

    Public Function SaupRead(Jinchal As String, Ymd As String) As String
        Dim DRDOCTOR As DataTable = New DataTable()
        Dim SQL As String = ""
        Dim Saup As String = ""

        ' The first character of the result is a flag: Y followed by the business code of the
        ' doctor active on Ymd, or N followed by a message for the user. A doctor found with an
        ' empty business code gives just Y.
        SQL = ""
        SQL = SQL & ControlChars.Lf & "SELECT doctor_saup"
        SQL = SQL & ControlChars.Lf & "FROM doctor "
        SQL = SQL & ControlChars.Lf & "WHERE doctor_code = '" & SqlText(Jinchal) & "' "
        SQL = SQL & ControlChars.Lf & "  AND ((doctor_jungji = '' AND doctor_ymd <= '" & SqlText(Ymd) & "' ) "        '//퇴직일없거나 입사일이전
        SQL = SQL & ControlChars.Lf & "    OR (doctor_jungji <> '' AND doctor_ymd <= '" & SqlText(Ymd) & "' AND doctor_jungji >= '" & SqlText(Ymd) & "' ))"        '//퇴직일 입사일이전 퇴직일 처방일자 (또는 퇴직일 입사일이전 퇴직일 공란)
        SQL = SQL & ControlChars.Lf & "ORDER BY doctor_ymd DESC "
        DRDOCTOR = My_SELECT(myCon, SQL, WSREC.DBDir)
        If DRDOCTOR.Rows.Count = 0 Then
            DRDOCTOR = Nothing
            SaupRead = "N" & " 기초자료 => 의사등록에서 진찰실을 등록하세요.!!!" : Exit Function
        Else
            Saup = Trim(DRDOCTOR.Rows(0)("doctor_saup") & "")
            DRDOCTOR = Nothing
        End If
        SaupRead = "Y" & Saup
    End Function

    Public Function ChartUsing(Saup As String, Weibgu As String, Chart As String, Suname As String,
                                     Yuhyung As String, Jinchal As String, Ymd As String, USERNAME As String) As String
        Dim DRING As DataTable = New DataTable()
        Dim SQL As String = ""
        Dim rtn As String
        Dim usingComname As String = ""

        ' A claim held by another computer on exactly this business, in/out flag, chart, type,
        ' doctor and date blocks the call; rows written by this computer are excluded, so the same
        ' computer can claim the chart again.
        SQL = ""
        SQL = SQL & ControlChars.Lf & "SELECT * FROM ingchart "
        SQL = SQL & ControlChars.Lf & "WHERE ing_saup = '" & SqlText(Saup) & "' "
        SQL = SQL & ControlChars.Lf & "  AND ing_weibgu = '" & SqlText(Weibgu) & "' "
        SQL = SQL & ControlChars.Lf & "  AND ing_chart = '" & SqlText(Chart) & "' "
        SQL = SQL & ControlChars.Lf & "  AND ing_yuhyung = '" & SqlText(Yuhyung) & "' "
        SQL = SQL & ControlChars.Lf & "  AND ing_jinchal = '" & SqlText(Jinchal) & "' "
        SQL = SQL & ControlChars.Lf & "  AND ing_ymd = '" & SqlText(Ymd) & "' "
        SQL = SQL & ControlChars.Lf & "  And ing_comname <> '" & SqlText(COMNAME) & "' "
        DRING = My_SELECT(myCon, SQL, WSREC.DBDir)

        ' With no other computer's claim, this computer's row is written with the current time as
        ' HHmmss; REPLACE INTO replaces a row that clashes on the table's key. The empty result
        ' tells the caller that the chart is now held.
        If DRING.Rows.Count = 0 Then
            rtn = ""
            SQL = ""
            SQL = SQL & ControlChars.Lf & "REPLACE INTO ingchart "
            SQL = SQL & ControlChars.Lf & "( ing_saup, ing_weibgu, ing_chart, ing_yuhyung, ing_jinchal, ing_ymd, ing_ingtime, ing_suname, ing_comname, ing_usingname, ing_etc1, ing_etc2, ing_etc3 ) "
            SQL = SQL & ControlChars.Lf & "VALUES ( "
            SQL = SQL & ControlChars.Lf & "'" & SqlText(Saup) & "', '" & SqlText(Weibgu) & "', '" & SqlText(Chart) & "', '" & SqlText(Yuhyung) & "', '" & SqlText(Jinchal) & "', '" & SqlText(Ymd) & "', '" & Format(Date.Now, "HHmmss") & "', "
            SQL = SQL & ControlChars.Lf & "'" & SqlText(Suname) & "', '" & SqlText(COMNAME) & "', '" & SqlText(USERNAME) & "', ' ', ' ', ' ' ) "
            My_EXECUTE(myCon, SQL, WSREC.DBDir)
        Else
            usingComname = Trim(DRING.Rows(0)("ing_comname") & "")
            ' The message names the computer of the first blocking row. Ymd is expected as eight
            ' digits, which the number format splits 4, 2 and 2 around the literal unit
            ' characters, and a non-numeric Ymd makes CInt throw.
            rtn = Suname & "님의 " & Format(CInt(Ymd), "0000년 00월 00일") & "자료를 '" & usingComname & "'님께서 사용중입니다.!!"
        End If
        DRING = Nothing
        ChartUsing = rtn
    End Function

    Public Sub NotReadingLoad(Saup As String, Ymd As String)
        Dim DRFood As DataTable = New DataTable()
        Dim SQL As String = ""

        SQL = ""
        ' Sets the shared WSREC.Setup163 from the newest F row of foodstaff dated on or before Ymd
        ' for this business: Y only when fs_yes is 1, and N for any other value or when no row
        ' exists. Later readers of Setup163 see the result of the most recent call.
        SQL = SQL & ControlChars.Lf & "SELECT fs_yes"
        SQL = SQL & ControlChars.Lf & "FROM foodstaff "
        SQL = SQL & ControlChars.Lf & "WHERE fs_saup = '" & SqlText(Saup) & "' "
        SQL = SQL & ControlChars.Lf & "  AND fs_gubun = 'F' "
        SQL = SQL & ControlChars.Lf & "  AND fs_ymd <= '" & SqlText(Ymd) & "' "
        SQL = SQL & ControlChars.Lf & "ORDER BY fs_ymd DESC "
        SQL = SQL & ControlChars.Lf & "LIMIT 1 " '2022.01.18 
        DRFood = My_SELECT(myCon, SQL, WSREC.DBDir)
        If DRFood.Rows.Count = 0 Then
            WSREC.Setup163 = "N"
        Else
            Select Case Trim(DRFood.Rows(0)("fs_yes") & "")
                Case "1"
                    WSREC.Setup163 = "Y"
                Case Else
                    WSREC.Setup163 = "N"
            End Select
        End If
        DRFood = Nothing
    End Sub

    '----------------------------------------------------------------------' 
    ' MID : 중복금지성분
    ' SUNGTOYEO : 투여경로
    ' SUNGILYUN : 일련번호
    ' CHONGTO : 총투약일수
    '----------------------------------------------------------------------' 
    Public Function medDuplicateCheck(wJr As jrRecord, Ymd As String, yCode As String, ysMyung As String,
                                       sungIlyun As String, sungToyeo As String, Optional ByRef durMessage As String = "") As Boolean
        Dim DR As DataTable = New DataTable()
        Dim SQL As String = ""
        Dim rtn As Boolean

        Dim Ymd2 As String = ""  'Ymd 매개변수 셋팅
        ' Ymd2 is Ymd plus seven days. An earlier course with the same ingredient serial and
        ' route, started before Ymd, is a duplicate only if it runs to at least Ymd2: a course
        ' ending six days after Ymd passes, and one ending seven days after is flagged. mid_ymd is
        ' compared as text against Ymd, so Ymd must be yyyyMMdd like Ymd2.
        Ymd2 = Format(DateAdd("d", 7, Dtrim(Ymd)), "yyyyMMdd")

        SQL = ""
        SQL = SQL & ControlChars.Lf & "SELECT mid_ymd, mid_chongto "
        SQL = SQL & ControlChars.Lf & "FROM medindate "
        SQL = SQL & ControlChars.Lf & "WHERE mid_saup = '" & SqlText(wJr.Saup) & "' "
        SQL = SQL & ControlChars.Lf & "  AND mid_weibgu = '" & SqlText(wJr.Weibgu) & "' "
        SQL = SQL & ControlChars.Lf & "  AND mid_chart = '" & SqlText(wJr.Chart) & "' "
        SQL = SQL & ControlChars.Lf & "  AND mid_ymd < '" & SqlText(Ymd) & "' "
        SQL = SQL & ControlChars.Lf & "  AND mid_eymd >= '" & Ymd2 & "' "
        SQL = SQL & ControlChars.Lf & "  AND mid_sungilyun = '" & SqlText(sungIlyun) & "' "
        SQL = SQL & ControlChars.Lf & "  AND mid_sungtoyeo = '" & SqlText(sungToyeo) & "' "

        DR = My_SELECT(myCon, SQL, WSREC.DBDir)
        If DR.Rows.Count = 0 Then
            rtn = False
        Else
            ' The message quotes the first row returned; the query has no ORDER BY, so when
            ' several earlier courses overlap, the one quoted is not fixed.
            rtn = True
            durMessage = ysMyung & "[" & yCode & "]" & " 과(와) 같은성분의 의약품이 " & vbCrLf & Format(CInt(Trim(DR.Rows(0)("mid_ymd") & "")), "0000년 00월 00일") & " " & DR.Rows(0)("mid_chongto") & "일분이 처방되어 처방일수가 중복됩니다.!!"
        End If
        DR = Nothing
        medDuplicateCheck = rtn
    End Function

    '----------------------------------------------------------------------' 
    ' 진료일수
    ' Hanbang - 한방여부
    ' jyTbl   - 진료일수 테이블명
    ' Saup    - 사업자 구분 (01 or 81)
    ' Chart   - 차트번호
    ' Ymd     - 처방일자
    '----------------------------------------------------------------------' 
    Public Function Jinryo_DayCnt(Hanbang As Boolean, jyTbl As String, Saup As String,
                                    Chart As String, Ymd As String) As Double
        Dim DR As DataTable = New DataTable()
        Dim SQL As String = ""
        Dim Dir As String = ""

        ' The database name is the Hanbang or non-Hanbang base directory with Saup appended, for
        ' example MisDir followed by 81 for a Hanbang record of business 81.
        If Hanbang = False Then
            Dir = WSREC.JinryoDir
        Else
            Dir = WSREC.MisDir
        End If

        Jinryo_DayCnt = 0
        SQL = ""
        ' IFNULL turns a missing record into 0, so the result is the highest day count stored for
        ' that chart and date plus one: 1 for the first record, and 3 when the stored maximum is
        ' 2.
        SQL = SQL & ControlChars.Lf & "SELECT IFNULL(MAX(jy_daycnt), 0) as DayCnt"
        SQL = SQL & ControlChars.Lf & "FROM " & jyTbl & ""
        SQL = SQL & ControlChars.Lf & "WHERE jy_chart = '" & SqlText(Chart) & "'"
        SQL = SQL & ControlChars.Lf & "  AND jy_ymd = '" & SqlText(Ymd) & "'"
        DR = My_SELECT(myCon, SQL, Dir & Saup)

        If DR.Rows.Count > 0 Then
            Jinryo_DayCnt = (DR.Rows(0)("DayCnt") + 1)
        End If
        DR = Nothing
    End Function

    '**************************************************************
    '입원 등록 자리 이동 2016.03.29
    '**************************************************************
    Friend Function GetJinchal_Bsh(Chart As String, Ymd As String, Optional Ibymd As String = "") As String
        ' Returns the doctor of the newest bsh row dated on or before Ymd for this chart. With
        ' Ibymd given, only that admission date is searched, otherwise any admission on or before
        ' Ymd; an empty string means no row matched.
        Dim rtn As String = ""
        Dim SQL As String = ""
        SQL = " SELECT bsh_jinchal FROM bsh "
        SQL = SQL & " WHERE bsh_chart = '" & SqlText(Chart) & "' "
        SQL = SQL & " AND bsh_ymd <= '" & SqlText(Ymd) & "' "
        If Ibymd <> "" Then
            SQL = SQL & " AND bsh_ibymd = '" & SqlText(Ibymd) & "' "
        Else
            SQL = SQL & " AND bsh_ibymd <= '" & SqlText(Ymd) & "' "
        End If

        SQL = SQL & " ORDER BY bsh_ymd DESC "

        Dim DR As DataTable = My_SELECT(myCon, SQL, WSREC.DBDir)
        If DR.Rows.Count > 0 Then
            rtn = Trim(DR.Rows(0)("bsh_jinchal") & "")
        End If
        DR.Dispose()
        DR = Nothing
        Return rtn
    End Function


    '전자서명리스트 
    Public Sub batchCertList(mUsrR As userRecord, PGNAME As String, Optional Hanbang As Boolean = False, Optional notMessage As Boolean = False)
        ' Users are rejected only when they are neither in department 11 nor of part 9, so either
        ' one is enough; a rejected user gets a message box and nothing else runs.
        If Trim(mUsrR.Bu) <> "11" And Trim(mUsrR.Part) <> "9" Then
            Msg("사용자가 병동인경우와 관리자만 일괄전자서명 할 수 있습니다.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        ' The class is loaded from cspDaysOrder.dll at run time through DllReflection and called
        ' late-bound, so a missing DLL or a changed batchCertList signature shows up only when
        ' this line runs, not at compile time.
        Dim Have As Object : Have = DllReflection("cspDaysOrder.dll", "clsDaysOrder")
        Have.batchCertList("", mUsrR, Hanbang, PGNAME)
    End Sub

    Friend Function CherbangIlsu(cmbGyobu As ComboBox, sGyobu As Integer) As Integer
        Dim rtn As Integer

        ' Each item text holds a code in characters 1 to 5 and a day count from character 7 on;
        ' for an item reading 00003 14, code 3 maps to 14 days, so sGyobu 3 returns 14. Items
        ' where either part is not numeric are skipped.
        For ix As Integer = 0 To cmbGyobu.Items.Count - 1
            Dim Gyobu As String = Trim(Mid(cmbGyobu.Items(ix), 1, 5))
            Dim GyobuIlsu As String = Trim(Mid(cmbGyobu.Items(ix), 7))

            If IsNumeric(Gyobu) = True And IsNumeric(GyobuIlsu) = True Then
                If CInt(Gyobu) = sGyobu Then
                    rtn = CInt(GyobuIlsu)
                    GoTo LOOP_END
                End If
            End If
        Next
        ' Reached only when the loop finds no match; a match jumps past this line to LOOP_END, so
        ' the found day count is kept.
        rtn = 0
LOOP_END:
        CherbangIlsu = rtn
    End Function


    ' login access log
    Public Sub lalRecordSetting(llAuto As Double, mUsrR As pelnodexVarSetup.clsVarSetup.userRecord, Program As String,
        Kind As String, kindName As String, Chart As String, Suname As String, Sex As String, birthDay As String)

        ' Builds one login access row from the user record, this computer's name and IP and the
        ' patient fields, then inserts it. Auto and Ymd are set, but lalTableInsert never reads
        ' them: the database gets NULL for lal_auto and the server clock supplies the date.
        Dim lalR As loginAccLogRecord = New loginAccLogRecord()
        ' lalR Init Start -----------------------
        lalRecordClear(lalR)
        ' lalR Init End  ------------------------
        '// 입력 사용자 이력
        lalR.Auto = 0 ' aUTO
        lalR.llAuto = llAuto
        lalR.Ymd = "" '= NULL, GETDATE 
        lalR.User = mUsrR.ID
        lalR.Name = mUsrR.Name

        lalR.Computer = COMNAME
        lalR.computerIP = COMIP
        lalR.Program = Program
        lalR.Kind = Kind
        lalR.kindName = kindName

        lalR.Chart = Chart
        lalR.Suname = Suname
        lalR.Sex = Sex
        lalR.birthDay = birthDay
        lalR.Etc1 = ""

        lalR.Etc2 = ""
        lalR.Etc3 = ""
        lalR.Etc4 = ""
        lalR.Etc5 = ""

        Call lalTableInsert(lalR)
        '******************************** DOCTOR ACCESS LOG Record End ******************************
    End Sub

    ' login access log
    Public Sub lalTableInsert(lalR As loginAccLogRecord)
        ' Placeholder {0} takes llAuto unquoted, as a number, while each text field goes through
        ' SqlText inside single quotes; lal_date is the server time in yyyyMMddHHmmss form. The
        ' statement runs with an empty database name, unlike the other writes here, which pass
        ' WSREC.DBDir.
        Dim SQL As String = String.Format(" REPLACE INTO loginacclog " & vbCrLf &
              "              ( lal_auto, lal_llauto, lal_date, lal_user, lal_name, lal_computer, lal_computerip, lal_program, lal_kind, lal_kindname, " & vbCrLf &
              "              lal_chart, lal_suname, lal_sex, lal_birthday, lal_etc1, lal_etc2, lal_etc3, lal_etc4, lal_etc5 )" & vbCrLf &
              "              VALUES (" & vbCrLf &
              "              NULL, {0}, DATE_FORMAT(now(),'%Y%m%d%H%i%s'), '{1}', '{2}', '{3}', '{4}', '{5}', '{6}', '{7}', " & vbCrLf &
              "              '{8}', '{9}', '{10}', '{11}', '{12}', '{13}', '{14}', '{15}', '{16}' ) ",
              lalR.llAuto, SqlText(lalR.User), SqlText(lalR.Name), SqlText(lalR.Computer), SqlText(lalR.computerIP), SqlText(lalR.Program), SqlText(lalR.Kind), SqlText(lalR.kindName),
              SqlText(lalR.Chart), SqlText(lalR.Suname), SqlText(lalR.Sex), SqlText(lalR.birthDay), SqlText(lalR.Etc1), SqlText(lalR.Etc2), SqlText(lalR.Etc3), SqlText(lalR.Etc4), SqlText(lalR.Etc5))
        Call My_EXECUTE(myCon, SQL, "")
    End Sub

    '입원 유형 조회
    Public Function GetIbYuhyung(chart As String, ymd As String) As String
        Dim rtn As String
        ' clsIt.GetIbwonData returns the admission record for the chart on ymd. An empty ibYmd
        ' marks no admission, in which case the user sees a message box and the result is an empty
        ' string.
        Dim ibInfo As clsIt.Itch = clsIt.GetIbwonData(chart, ymd, "*")
        If String.IsNullOrWhiteSpace(ibInfo.ibYmd) Then
            Msg("입원정보가 없습니다.", MessageBoxButtons.OK, 1, "")
            rtn = ""
        Else
            rtn = ibInfo.yuhyung
        End If
        Return rtn
    End Function

    '문자열 값을 SQL 리터럴에 넣을 수 있도록 변환
    Private Function SqlText(Value As String) As String
        ' Doubles every backslash and every single quote, so it's becomes it''s and a\b becomes
        ' a\\b; the result is meant to sit between single quotes in the SQL text, as every caller
        ' here places it.
        Return Replace(Replace(Value, "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' Ten name slots filled by GumSaName; Initialize exists because a Structure cannot give its
    ''' instance fields initial values in their declarations.
    ''' </summary>
    Public Structure GumsaMyung
        Public KichoGum0 As String
        Public KichoGum1 As String
        Public KichoGum2 As String
        Public KichoGum3 As String
        Public KichoGum4 As String
        Public KichoGum5 As String
        Public KichoGum6 As String
        Public KichoGum7 As String
        Public KichoGum8 As String
        Public KichoGum9 As String

        Public Sub Initialize()
            KichoGum0 = ""
            KichoGum1 = ""
            KichoGum2 = ""
            KichoGum3 = ""
            KichoGum4 = ""
            KichoGum5 = ""
            KichoGum6 = ""
            KichoGum7 = ""
            KichoGum8 = ""
            KichoGum9 = ""
        End Sub
    End Structure

    ''' <summary>
    ''' One field per loginacclog column written by lalTableInsert, plus Auto and Ymd, which that
    ''' insert does not use.
    ''' </summary>
    Public Structure loginAccLogRecord
        Public Auto As Double
        Public llAuto As Double
        Public Ymd As String
        Public User As String
        Public Name As String
        Public Computer As String
        Public computerIP As String
        Public Program As String
        Public Kind As String
        Public kindName As String
        Public Chart As String
        Public Suname As String
        Public Sex As String
        Public birthDay As String
        Public Etc1 As String
        Public Etc2 As String
        Public Etc3 As String
        Public Etc4 As String
        Public Etc5 As String
    End Structure

    ''' <summary>
    ''' Returns the decrypted wj_jumin and sets Sex from wj_sex. Both are empty when the chart is not found.
    ''' </summary>
    Public Function wjJuminSeek(Chart As String, Optional ByRef Sex As String = "") As String
        ' The chart is passed to CmdTable as the @chart parameter instead of being escaped into
        ' the text, and the table name is qualified with WSREC.DBDir; the jumin column comes back
        ' through the expression built by Decryptsql and is handed to DecryptValue together with
        ' the row's wj_enctype.
        Dim DR As DataTable = CmdTable("SELECT " & Decryptsql("wj_jumin", "wj_jumin") & ", wj_enctype, wj_sex FROM " & WSREC.DBDir & ".wj WHERE wj_chart = @chart", "@chart", Chart)
        If DR.Rows.Count = 0 Then Sex = "" : Return ""
        Sex = Trim(DR.Rows(0)("wj_sex") & "")
        Return DecryptValue(Trim(DR.Rows(0)("wj_jumin") & ""), Trim(DR.Rows(0)("wj_enctype") & ""))
    End Function

    ''' <summary>
    ''' "1" when more than one patient is registered under this resident number (a newborn under its
    ''' mother's), so that the name has to tell them apart; otherwise "0".
    ''' </summary>
    Public Function BabyCheck(Jumin As String, Ymd As String) As String
        ' Candidates are narrowed in SQL to patients registered on or before Ymd whose birthday is
        ' the one birthDaySeek derives from Jumin; each stored number is then decrypted and
        ' compared with Jumin in memory. A mother and newborn sharing one number count 2 and give
        ' 1, while a single match or none gives 0.
        Dim DR As DataTable = CmdTable("SELECT " & Decryptsql("wj_jumin", "wj_jumin") & ", wj_enctype FROM " & WSREC.DBDir & ".wj WHERE wj_birthday = @birthday AND wj_fymd <= @ymd",
                                       "@birthday", birthDaySeek(Jumin), "@ymd", Ymd)
        Dim n = DR.AsEnumerable().Count(Function(r) DecryptValue(Trim(r("wj_jumin") & ""), Trim(r("wj_enctype") & "")) = Jumin)
        Return If(n > 1, "1", "0")
    End Function

End Module
