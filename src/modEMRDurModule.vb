Option Strict Off
Option Explicit On
Imports FarPoint.Win.Spread
Imports pelnodexModCommon
Imports pelnodexModCommon.modCommon
Imports pelnodexModComRecord.modComRecord
Module modEMRDurModule
    Public Structure durRecords
        Dim Ymd As String
        Dim Jinchal As String
        Dim tewonDay As String
        Dim docName As String
        Dim docMeonheo As String
        Dim Kwamok As String
        Dim skCode As String
        Dim Vcode As String
        Dim InOut As String
        Dim oJy() As pelnodexCalculateStructure.clsCalculateStructure.jyRecord
    End Structure

    ''' <summary>
    ''' Escapes a value with MySqlHelper.EscapeString so it can be spliced into a single-quoted
    ''' MySQL literal. Nothing becomes an empty string. Callers still supply the surrounding quotes,
    ''' and every query in this module builds its SQL text through this helper.
    ''' </summary>
    Private Function SqlText(value As String) As String
        If value Is Nothing Then Return ""
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(value)
    End Function

    ''' <summary>
    ''' Returns fs_yes from the foodstaff row for this saup and fs_gubun whose fs_ymd is the latest
    ''' one not after Ymd. A setting therefore stays in force until a newer dated row replaces it.
    ''' Dates are compared as text, so they order correctly only as fixed-width yyyyMMdd values.
    ''' </summary>
    Public Function hospInfoSeek(fsGubun As String, Saup As String, Ymd As String) As String
        '-- 적용일자 기준 foodstaff 조회
        Dim fsTable As New DataTable
        Dim sSql As String = ""

        sSql += vbLf + "SELECT fs_yes"
        sSql += vbLf + "FROM foodstaff "
        sSql += vbLf + "WHERE fs_saup = '" + SqlText(Saup) + "' "
        sSql += vbLf + "  AND fs_gubun = '" + SqlText(fsGubun) + "' "
        sSql += vbLf + " AND fs_ymd <= '" + SqlText(Ymd) + "' "
        sSql += vbLf + "ORDER BY fs_ymd DESC "
        sSql += vbLf + "LIMIT 1 "
        fsTable = My_SELECT(myCon, sSql, WSREC.DBDir)
        ' With no row dated on or before Ymd the result is the string "0", not empty. Otherwise
        ' fs_yes is trimmed, and a DBNull becomes "" through the & "" concatenation.
        If fsTable.Rows.Count = 0 Then
            hospInfoSeek = "0"
        Else
            hospInfoSeek = Trim(fsTable.Rows(0).Item("fs_yes") & "")
        End If
        fsTable = Nothing
    End Function

    ''' <summary>
    ''' Replaces any client set the caller already holds. An existing durClient triggers
    ''' HIRADURClose first; then the three late-bound objects are created from their ProgIDs and
    ''' written back through the ByRef parameters.
    ''' </summary>
    Public Sub HIRADURCreate(Saup As String, ByRef durClient As HiraDur.IHIRAClient, ByRef durPres As HiraDur.IHIRAPrescription, ByRef durRltSet As HiraDur.IHIRAResultSet)
        Dim YoyangNo As String

        If durClient IsNot Nothing Then HIRADURClose(durClient, durPres, durRltSet)

        '-- DUR 서버
        durClient = CreateObject("HiraDur.Client")
        durPres = CreateObject("HiraDur.Prescription")
        durRltSet = CreateObject("HiraDur.ResultSet")

        YoyangNo = Trim(WKSREC(Saup).Yoyangno)
    End Sub

    ''' <summary>
    ''' Clears the caller's three references in reverse order of creation. Because the parameters
    ''' are ByRef, the caller's variables become Nothing, and the objects are released only when the
    ''' runtime collects them.
    ''' </summary>
    Public Sub HIRADURClose(ByRef durClient As HiraDur.IHIRAClient, ByRef durPres As HiraDur.IHIRAPrescription, ByRef durRltSet As HiraDur.IHIRAResultSet)
        If durRltSet IsNot Nothing Then
            durRltSet = Nothing
        End If

        If durPres IsNot Nothing Then
            durPres = Nothing
        End If

        If durClient IsNot Nothing Then
            durClient = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Hands back the client, prescription and result-set objects of a CsDUR instance. A non-empty
    ''' Saup selects Start(Saup); otherwise Start(Ymd, Jinchal) is used.
    ''' </summary>
    Public Sub DUR_Start(ByRef durClient As HiraDur.IHIRAClient, ByRef durPres As HiraDur.IHIRAPrescription, ByRef durRltSet As HiraDur.IHIRAResultSet, FromEntry As Boolean, Hanbang As Boolean, Optional Ymd As String = "", Optional Jinchal As String = "", Optional Saup As String = "")
        Using durIns As New CsDUR
            If Saup <> "" Then
                durIns.Start(Saup)
            Else
                durIns.Start(Ymd, Jinchal)
            End If

            ' The three references are copied out before End Using disposes durIns.
            durClient = durIns.Client
            durPres = durIns.Prescription
            durRltSet = durIns.ResultSet
        End Using
    End Sub

    ''' <summary>
    ''' Writes the connection settings into IHIRADUR.ini and Sched.Ini under APPPATH\dur\IHiraDur,
    ''' each value as a key in a named section through IniFile_Write.
    ''' </summary>
    Public Sub HIRADURCOMIniSave(nIP As String, nPort As String)
        Dim Setup178 As String = "0"
        Dim myFile As String

        ' Only a case-insensitive "Y" in WSREC.Setup178 turns Standard_Result_Window on with "1";
        ' any other value, including empty, writes "0".
        If UCase(WSREC.Setup178) = "Y" Then Setup178 = "1"

        '-- HIRADUR.ini 저장
        myFile = APPPATH + "\dur\IHiraDur\IHIRADUR.ini"
        ' The Broker section is written only when Setup179 is exactly "1" after trimming.
        ' Otherwise nIP and nPort are not written at all.
        If Trim(WSREC.Setup179) = "1" Then
            IniFile_Write(myFile, "Broker", "Broker", "1")
            IniFile_Write(myFile, "Broker", "BRO_Host1", nIP)
            IniFile_Write(myFile, "Broker", "BRO_Port1", nPort)
        End If

        IniFile_Write(myFile, "Option", "Windows_Start_Run", "0")
        IniFile_Write(myFile, "Option", "Standard_Result_Window", Setup178)

        ' Port2 defaults to 9201 and becomes 9301 when the fifth character of server setup
        ' "00"/"081" is "Y" in either case. A setup string shorter than five characters yields an
        ' empty Mid and keeps 9201.
        Dim lPort As String = "9201"
        If UCase(Mid(ServerSetupRead("00", "081"), 5, 1)) = "Y" Then
            lPort = "9301"
        End If
        IniFile_Write(myFile, "Server", "Port2", lPort)

        '-- Sched.ini Set
        IniFile_Write(APPPATH + "\dur\IHiraDur\Sched.Ini", "SendDur", "RetryCycle", "5")
    End Sub

    ''' <summary>
    ''' Returns True when it had to launch re-registration, and False when the registry already
    ''' points at this installation. The path value under HKLM\Software\Hira\IHIRADUR is compared
    ''' case-insensitively with APPPATH\dur\IHIRADUR.
    ''' </summary>
    Public Function HIRADURRegistry() As Boolean
        '-- IHIRADUR.exe 에서 기필코 실행되어야...
        Dim regName As String
        Dim nRtn As Boolean = False

        regName = APPPATH + "\dur\IHIRADUR"
        '-- Registry 확인
        Dim rPath As String
        rPath = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\Hira\IHIRADUR", "path", Nothing)
        ' If the registry value is missing, rPath is Nothing, UCase gives an empty string, the
        ' paths differ and registration runs. Steps run in order: IHIRADUR.exe /register first,
        ' then regsvr32 silently unregisters NMPCertX.dll from the old folder, then registers it
        ' from the new one.
        If UCase(regName) <> UCase(rPath) Then
            nRtn = True
            ProcStart(regName + "\IHIRADUR.exe", "/register", ProcessWindowStyle.Normal)
            ProcStart("regsvr32.exe", "/u /s " + rPath + "\NMPCertX.dll", ProcessWindowStyle.Normal)
            ProcStart("regsvr32.exe", "/s " + regName + "\NMPCertX.dll", ProcessWindowStyle.Normal)
        End If

        Return nRtn
    End Function

    ''' <summary>
    ''' Runs the checks for one drug wJy in a fixed order, each backed by a table row valid on Ymd
    ''' with adpt_type '0'. Every hit shows a Yes/No prompt: No ends the function with False at
    ''' once, while Yes moves on to the next check. One drug can therefore raise several prompts,
    ''' and only reaching the end returns True.
    ''' </summary>
    Public Function HIRADUR2Check(sv As SheetView, wJr As pelnodexCalculateStructure.clsCalculateStructure.jrRecord, wJy As pelnodexCalculateStructure.clsCalculateStructure.jyRecord,
                                  Ymd As String, wWj As pelnodexCalculateStructure.clsCalculateStructure.wjtRecord) As Boolean
        '-- Return값이 True이면 처방, False이면 처방취소
        '-- 계산코드를 체크하고 DUR Checking한다.
        '   1. 안전성문제로 허가취소된 의약품 => Error Message & 처방취소
        '   2. 안전성문제로 급여정지된 의약품 => Error Message & 처방취소
        '-- 역대DUR
        '   3. 연령금기 => 금기이면, Error Message & 처방취소
        '   4. 임부금기 => 1등급또는 2등급인 금기의약품, Error Message & 처방취소 
        '   5. 동일성분 의약품 => 중복처방, Error Message & 처방취소
        '   6. 병용금기 => 병용금기이면, Error Message & 처방취소
        Dim sTable As DataTable
        Dim sSql As String
        Dim errMsg As String = ""
        Dim dSungbun As String = ""
        Dim tAge As Double
        Dim tAgeDanwi As String = ""
        Dim tDay As String = ""
        Dim errYsCode As String = ""
        Dim errYsMyung As String = ""
        Dim tSaup As String = ""
        Dim tWeibgu As String = ""
        Dim tChart As String = ""
        Dim tYuhyung As String = ""

        ' Several rows may match; only the first after ordering by adpt_fr_dt descending, the most
        ' recently started rule, decides the message.
        sSql = " SELECT medc_cd, medc_inf_type, rmk"
        sSql += " FROM tbjbd48 "
        sSql += " WHERE medc_cd = '" + SqlText(wJy.yCode) + "' "
        sSql += " AND medc_inf_type IN ( 'A', 'B', 'C', 'D' ) "
        sSql += " AND adpt_type = '0' "
        sSql += " AND '" + SqlText(Ymd) + "' BETWEEN adpt_fr_dt AND adpt_to_dt "
        sSql += " ORDER BY adpt_fr_dt DESC "
        sTable = My_SELECT(myCon, sSql, WSREC.DBDir)
        If sTable.Rows.Count > 0 Then
            Dim inftype As String = Trim(sTable.Rows(0).Item("medc_inf_type") & "")
            Dim inftypestr As String = Trim(sTable.Rows(0).Item("RMK") & "")
            errMsg = ""
            ' Types A to D each pick a message with the rmk text appended as the reason. The query
            ' already limits medc_inf_type to these four, so errMsg is always set when a row
            ' exists.
            Select Case UCase(inftype) ' -- 안전성문제로 허가취소
                Case "A" : errMsg = wJy.Myung + "[" + wJy.yCode + "] 은(는) 안정성문제로 급여중지되었습니다.!!" + vbCrLf + vbCrLf + "금기사유===>" + vbCrLf + inftypestr
                Case "B" : errMsg = wJy.Myung + "[" + wJy.yCode + "] 은(는) 허가취소되었습니다.!!" + vbCrLf + vbCrLf + "금기사유===>" + vbCrLf + inftypestr
                Case "C" : errMsg = wJy.Myung + "[" + wJy.yCode + "] 은(는) 급여중지되었습니다.!!" + vbCrLf + vbCrLf + "금기사유===>" + vbCrLf + inftypestr
                Case "D" : errMsg = wJy.Myung + "[" + wJy.yCode + "] 은(는) 제한적 급여중지되었습니다.!!" + vbCrLf + vbCrLf + "금기사유===>" + vbCrLf + inftypestr
            End Select
            If Trim(errMsg) <> "" Then
                If Msg(errMsg + vbCrLf + vbCrLf + "그래도 처방하시겠습니까?", MessageBoxButtons.YesNo, 1, "") = Windows.Forms.DialogResult.No Then
                    sTable = Nothing
                    HIRADUR2Check = False
                    Exit Function
                End If
            End If
        End If
        sTable = Nothing

        '-- 성분명이 없으면 Exit한다.
        If Trim(wJy.Sungbun) = "" Then
            HIRADUR2Check = True
            Exit Function
        End If

        errMsg = ""
        '-- 연령금기가 아니면...
        If Not DurAgeNot(wJy.Sungbun, wJy.yCode, Ymd) Then
            '-- 연령금기 (BBC): 급여제외의약품, 비급여의약품도 Check
            '   처방의약품 ==> 금기(연령)
            sSql = " SELECT gnl_nm_cd, spc_age, spc_age_unit"
            sSql += " FROM tbjbd44 "
            sSql += " WHERE gnl_nm_cd = '" + SqlText(wJy.Sungbun) + "' "
            sSql += " AND '" + SqlText(Ymd) + "' BETWEEN adpt_fr_dt AND adpt_to_dt "
            sSql += " AND adpt_type = '0' "
            sSql += " ORDER BY adpt_fr_dt DESC "
            sTable = My_SELECT(myCon, sSql, WSREC.DBDir)
            If sTable.Rows.Count > 0 Then
                Dim tRow As DataRow
                ' Every age rule row is tested in turn, not just the newest, so an ingredient with
                ' both a lower and an upper limit can prompt twice. The patient's birth date comes
                ' from wWj.Jumin inside DurAgeCheck.
                For Each tRow In sTable.Rows
                    tAge = tRow("spc_age")
                    tAgeDanwi = Trim(tRow("spc_age_unit") & "")

                    If DurAgeCheck(Ymd, wWj.Jumin, tAge, tAgeDanwi, wJy.yCode, wJy.Myung, errMsg, wJy.Etc7) = True Then
                        If Msg(errMsg + vbCrLf + "그래도 처방하시겠습니까?", MessageBoxButtons.YesNo, 1, "") = Windows.Forms.DialogResult.No Then
                            sTable = Nothing
                            HIRADUR2Check = False
                            Exit Function
                        End If
                    End If
                Next
            End If
            sTable = Nothing
        End If

        '-- 임부금기
        errMsg = ""
        ' Pregnancy rules apply only when wJr.Sex is "F" in either case, wJr.Ymd is on or after
        ' the cut-off date in the condition, and wJr.Gongje is "1".
        If UCase(wJr.Sex) = "F" And Trim(wJr.Ymd) >= "20090401" And Trim(wJr.Gongje) = "1" Then
            '-- 처방의약품 ==> 금기
            sSql = " SELECT elmt_cd, exam_type, contrad_grade, incomp_reason"
            sSql += " FROM tbjbd63 "
            sSql += " WHERE elmt_cd = '" + SqlText(wJy.Sungbun) + "' "
            sSql += " AND adpt_type = '0' "
            sSql += " AND '" + SqlText(Ymd) + "' BETWEEN adpt_fr_dt AND adpt_to_dt "
            sSql += " ORDER BY adpt_fr_dt DESC "
            sTable = My_SELECT(myCon, sSql, WSREC.DBDir)
            If sTable.Rows.Count > 0 And Trim(wJr.Gongje) >= "1" Then
                Dim examType As String = Trim(sTable.Rows(0).Item("exam_type") & "")
                Dim contGrade As String = Trim(sTable.Rows(0).Item("contrad_grade") & "")
                Dim incompreason As String = Trim(sTable.Rows(0).Item("incomp_Reason") & "")
                ' Only grades "1", "2" and "M" produce a prompt. Any other contrad_grade on the
                ' newest row lets the drug pass this step silently.
                Select Case UCase(contGrade)
                    Case "1" : errMsg = wJy.Myung + "[" + wJy.yCode + "] 은(는) 임부금기(1등급)입니다.!!" + vbCrLf + vbCrLf + "금기사유===>" + vbCrLf + incompreason
                    Case "2" : errMsg = wJy.Myung + "[" + wJy.yCode + "] 은(는) 임부금기(2등급)입니다.!!" + vbCrLf + vbCrLf + "금기사유===>" + vbCrLf + incompreason
                    Case "M" : errMsg = wJy.Myung + "[" + wJy.yCode + "] 은 임부금기(1등급 또는 2등급)입니다" + vbCrLf + vbCrLf + "금기사유===>" + vbCrLf + incompreason
                End Select
                If Trim(errMsg) <> "" Then
                    If Msg(errMsg + vbCrLf + vbCrLf + "그래도 처방하시겠습니까?", MessageBoxButtons.YesNo, 1, "") = Windows.Forms.DialogResult.No Then
                        sTable = Nothing
                        HIRADUR2Check = False
                        Exit Function
                    End If
                End If
            End If
            sTable = Nothing
        End If

        Dim liquidToMed As Boolean = False
        '-- 동일성분 CHECK:
        '    동일성분의 의약품(성분코드 Left(1~4) = 성분코드 Left(1~4), Mid(7,1) = Mid(7,1))에 경우
        '    Error Message Msg(Error Message + 처방하시겠습니까?)
        errMsg = ""
        ' The liquid-form step runs only for visits from its cut-off date onward and for patients
        ' whose wJr.Age is 12 or more. Characters 7 to 9 of Sungbun identify the dosage form.
        If Trim(wJr.Ymd) >= "20120101" And wJr.Age >= 12 Then
            ' 12세 이상인 경우에만 해당
            Select Case UCase(Mid(wJy.Sungbun, 7, 3))
                ' For ALQ, ASY, ASS, AEL or ALE forms, liquidToMedSeek reports whether a covered
                ' tablet or capsule of the same ingredient group exists. Any other form leaves
                ' liquidToMed False.
                Case "ALQ", "ASY", "ASS" : liquidToMed = liquidToMedSeek(wJy.Sungbun, Ymd)
                Case "AEL", "ALE" : liquidToMed = liquidToMedSeek(wJy.Sungbun, Ymd)
            End Select
            ' The lookup result is then cleared for exemptions: a Jy25 of "234", ingredient group
            ' 2323 with character 7 "A", and the group/form pairs listed below. For example, a
            ' Sungbun starting "1893" with form ASS is exempt, while the same group with ALQ still
            ' prompts.
            If liquidToMed And Trim(wJy.Jy25) = "234" Then
                liquidToMed = False
            End If
            ' 성분코드 2323 -> JT017 적용제외
            If Mid(wJy.Sungbun, 1, 4) = "2323" And Mid(wJy.Sungbun, 7, 1) = "A" Then
                liquidToMed = False
            End If

            Select Case UCase(Mid(wJy.Sungbun, 1, 4))
                Case "1776", "1586", "2289", "3038", "3793"
                    If UCase(Mid(wJy.Sungbun, 7, 3)) = "ALQ" Then liquidToMed = False
                Case "1893"
                    If UCase(Mid(wJy.Sungbun, 7, 3)) = "ASS" Then liquidToMed = False
                Case "2096", "2150", "4172"
                    If UCase(Mid(wJy.Sungbun, 7, 3)) = "ASY" Then liquidToMed = False
            End Select
            ' Accepting the prompt tags wJy.spCode with JT017, the reason code named in the
            ' message.
            If liquidToMed Then
                ' 이약은 내용액제(시럽 및 현탁액 등)입니다.
                ' 동일성분의 정제 또는 캡술제 등 없는 경우 인정기준 외에 전액을 환자가 부담해야 합니다.
                ' 처방하시려면 처방사유 기재바랍니다.
                errMsg = wJy.Myung + "[" + wJy.yCode + "] 은(는) 내용액제(시럽 및 현탁액 등)입니다." + vbCrLf + vbCrLf +
                         " 동일성분의 정제 또는 캡술제가 있는 내용액제를 투여한 경우 인정기준외에 전액을 환자가 부담해야합니다." + vbCrLf + vbCrLf +
                         " 처방하시려면 처방사유(JT017)를 기재하여야 합니다.!!"
                If Msg(errMsg + vbCrLf + vbCrLf + "그래도 처방하시겠습니까?", MessageBoxButtons.YesNo, 1, "") = Windows.Forms.DialogResult.No Then
                    HIRADUR2Check = False
                    Exit Function
                Else
                    wJy.spCode = "JT017"
                End If
            End If
        End If

        errMsg = ""
        ' Compares the drug against every live row of the prescription grid sv. Columns are
        ' resolved through their string keys ("DC", "코드", "명칭", "전산코드", "항", "목", "성분코드"), so the
        ' sheet must define each of them for the lookups to succeed.
        With sv
            Dim GetColumnByTagStr = Function(TagStr As String) .Columns(TagStr).Index
            ' Rows run from 0 to the last row holding data. When GetLastNonEmptyRow reports -1 for
            ' an empty sheet, the loop body never runs.
            For xRow As Integer = 0 To .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
                ' Rows marked DC "1", and rows lacking either an ingredient code or a claim code,
                ' are skipped before any comparison.
                If .Cells(xRow, GetColumnByTagStr("DC")).Value = "1" Then Continue For

                tDay = Trim(.Cells(xRow, GetColumnByTagStr("코드")).Value)
                errYsMyung = Trim(.Cells(xRow, GetColumnByTagStr("명칭")).Value)
                errYsCode = Trim(.Cells(xRow, GetColumnByTagStr("전산코드")).Value)
                tSaup = Trim(.Cells(xRow, GetColumnByTagStr("항")).Value)
                tWeibgu = Trim(.Cells(xRow, GetColumnByTagStr("목")).Value)
                dSungbun = Trim(.Cells(xRow, GetColumnByTagStr("성분코드")).Value)
                If Trim(dSungbun) = "" Or Trim(errYsCode) = "" Then Continue For

                '-- 2008.10.01 이후 동일성분 의약품 체크
                If Trim(Ymd) >= "20081001" And
                   Trim(wJr.Weibgu) = "2" And
                   Trim(wJy.hCode) = "03" And Trim(wJy.mCode) = "10" And
                   Trim(tSaup) = "03" And Trim(tWeibgu) = "10" And
                   Mid(wJy.Sungbun, 1, 4) = Mid(dSungbun, 1, 4) And Mid(wJy.Sungbun, 7, 1) = Mid(dSungbun, 7, 1) And
                   Trim(wJy.ysCode) <> Trim(tDay) Then
                    ' Reached when Weibgu is "2", both the new drug and the grid row are 03/10
                    ' items, their ingredient groups (characters 1 to 4) and character 7 match,
                    ' and the row's 코드 differs from wJy.ysCode, which keeps a drug from matching
                    ' its own row. Two Sungbun values differing only in characters 5 and 6
                    ' therefore count as the same ingredient.
                    errMsg = wJy.Myung + "[" + wJy.yCode + "] 과(와) " + errYsMyung + "[" + errYsCode + "] 은(는) 같은성분의 의약품입니다."
                    If Msg(errMsg + vbCrLf + "그래도 처방하시겠습니까?", MessageBoxButtons.YesNo, 1, "") = Windows.Forms.DialogResult.No Then
                        HIRADUR2Check = False
                        Exit Function
                    End If
                    ' A Yes tags the drug with JT012 and the scan continues, so later rows can
                    ' still raise combination prompts.
                    wJy.spCode = "JT012"
                End If

                '-- 현재처방중인 의약품과 과거처방내역 의약품이 병용금기가 아니면...
                If DurNot(wJy.Sungbun, dSungbun, wJy.yCode, Ymd) = False AndAlso DurNot(wJy.Sungbun, dSungbun, errYsCode, Ymd) = False Then
                    '-- 병용금기
                    '       과거약 ==> 금기약
                    sSql = " SELECT dur_cd_a, dur_cd_b, incomp_medc_dt, unit_type "
                    sSql += " FROM tbjbd43 "
                    sSql += " WHERE dur_cd_a = '" + SqlText(wJy.Sungbun) + "' "
                    sSql += " AND dur_cd_b = '" + SqlText(dSungbun) + "' "
                    sSql += " AND '" + SqlText(Ymd) + "' BETWEEN adpt_fr_dt AND adpt_to_dt "
                    sSql += " AND adpt_type = '0' "
                    sTable = My_SELECT(myCon, sSql, WSREC.DBDir)
                    If sTable.Rows.Count > 0 Then
                        errMsg = wJy.Myung + "[" + wJy.yCode + "] 과(와) " + errYsMyung + "[" + errYsCode + "] 은(는) 병용금기입니다."
                        If Msg(errMsg + vbCrLf + "그래도 처방하시겠습니까?", MessageBoxButtons.YesNo, 1, "") = Windows.Forms.DialogResult.No Then
                            sTable = Nothing
                            HIRADUR2Check = False
                            Exit Function
                        End If
                    End If
                    sTable = Nothing
                End If
            Next
        End With

        HIRADUR2Check = True
    End Function

    ''' <summary>
    ''' Returns True when tbjbd46 holds a row for the ingredient pair (Sungbun, dSungbun) and this
    ''' yCode that is valid on Ymd. Only the row count is read, so the ORDER BY does not affect the
    ''' result.
    ''' </summary>
    Private Function DurNot(Sungbun As String, dSungbun As String, yCode As String, Ymd As String) As Boolean
        '-- 병용금기 예외 의약품 체크
        Dim dnTable As New DataTable
        Dim sSql As String

        sSql = " SELECT medc_cd FROM tbjbd46 "
        sSql += " WHERE dur_cd_a = '" + SqlText(Sungbun) + "' "
        sSql += " AND dur_cd_b = '" + SqlText(dSungbun) + "' "
        sSql += " AND '" + SqlText(Ymd) + "' BETWEEN adpt_fr_dt AND adpt_to_dt "
        sSql += " AND medc_cd = '" + SqlText(yCode) + "' "
        sSql += " ORDER BY medc_cd "
        dnTable = My_SELECT(myCon, sSql, WSREC.DBDir)
        If dnTable.Rows.Count = 0 Then
            DurNot = False
        Else
            DurNot = True
        End If
    End Function

    ''' <summary>
    ''' Follows the DurNot pattern against tbjbd47 with a single ingredient. True means yCode is
    ''' listed for gnl_nm_cd on Ymd, and HIRADUR2Check then skips the age rules.
    ''' </summary>
    Private Function DurAgeNot(Sungbun As String, yCode As String, Ymd As String) As Boolean
        Dim daTable As New DataTable
        Dim sSql As String

        sSql = " SELECT medc_cd FROM tbjbd47 "
        sSql += " WHERE gnl_nm_cd = '" + SqlText(Sungbun) + "' "
        sSql += " AND '" + SqlText(Ymd) + "' BETWEEN adpt_fr_dt AND adpt_to_dt "
        sSql += " AND medc_cd = '" + SqlText(yCode) + "' "
        sSql += " ORDER BY medc_cd "
        daTable = My_SELECT(myCon, sSql, WSREC.DBDir)
        If daTable.Rows.Count = 0 Then
            DurAgeNot = False
        Else
            DurAgeNot = True
        End If
    End Function
    ''' <summary>
    ''' Derives the birth date from the first seven characters of Jumin, then compares Ymd with the
    ''' birth date plus spcAge in unit spcAgeUnit. It returns True and fills durMessage only when
    ''' the rule matches. Every malformed birth prefix returns False with an empty message, so such
    ''' a number never raises an age prompt.
    ''' </summary>
    Private Function DurAgeCheck(Ymd As String, Jumin As String,
                                 spcAge As Double, spcAgeUnit As String,
                                 yCode As String, ysMyung As String,
                                 ByRef durMessage As String, Optional jyMessage As String = "") As Boolean
        Dim tDay As String = ""
        Dim tToday As String = ""
        Dim errymd As String
        Dim sYmd2 As String = ""
        Dim spcAgeUnit1 As String

        durMessage = ""
        ' Characters 1 to 6 are YYMMDD, and character 7 selects the century: 0 or 9 gives 18; 3,
        ' 4, 7 or 8 gives 20; anything else gives 19. For example, a prefix YYMMDD with digit 4
        ' becomes "20YYMMDD".
        tToday = Left(Jumin, 6)
        tDay = Mid(Jumin, 7, 1)
        ' The month must lie between "01" and "12" and the day between "01" and "31", compared as
        ' two-character text. The later IsDate test on the Dtrim form then rejects any combination
        ' that still does not parse as a date.
        If Trim(tToday) = "" Or Trim(tToday) = "000000" Then Return False
        If Not (Mid(tToday, 3, 2) > "00" And Mid(tToday, 3, 2) < "13") Then Return False
        If Not (Mid(tToday, 5, 2) > "00" And Mid(tToday, 5, 2) < "32") Then Return False
        If Trim(tDay) = "0" Or Trim(tDay) = "9" Then
            tToday = "18" + tToday
        ElseIf Trim(tDay) = "3" Or Trim(tDay) = "4" Then
            tToday = "20" + tToday
        ElseIf Trim(tDay) = "7" Or Trim(tDay) = "8" Then
            tToday = "20" + tToday
        Else : tToday = "19" + tToday
        End If
        If Not IsDate(Dtrim(tToday)) Then Return False ' 날짜가 맞지 않으면

        spcAgeUnit1 = Trim(spcAgeUnit)
        ' Unit 1 adds weeks, unit 2 months, and units 3, 4 and 6 years. Any other unit leaves
        ' sYmd2 empty.
        Select Case spcAgeUnit1
            Case "1" : sYmd2 = Format(DateAdd("ww", spcAge, Dtrim(tToday)), "yyyyMMdd")
            Case "2" : sYmd2 = Format(DateAdd("m", spcAge, Dtrim(tToday)), "yyyyMMdd")
            Case "3" : sYmd2 = Format(DateAdd("yyyy", spcAge, Dtrim(tToday)), "yyyyMMdd")
            Case "4" : sYmd2 = Format(DateAdd("yyyy", spcAge, Dtrim(tToday)), "yyyyMMdd")
            Case "6" : sYmd2 = Format(DateAdd("yyyy", spcAge, Dtrim(tToday)), "yyyyMMdd")
        End Select

        DurAgeCheck = False

        errymd = spcAge
        Select Case spcAgeUnit
            Case "1" : errymd += "주"
            Case "2" : errymd += "개월"
            Case "3" : errymd += "세"
        End Select

        ' The unit also fixes the comparison: 1 flags a Ymd before the limit date, 2 on or before
        ' it, 3 after it, 4 on or after it, and unit 6 computes a limit but never sets Flag. For
        ' example, spcAge 12 with unit 3 flags a Ymd later than the 12th birthday, and the message
        ' reads "12세초과".
        Dim Flag As Boolean = False
        Select Case Trim(spcAgeUnit)
            Case "1" : errymd += "미만" : If Trim(Ymd) < Trim(sYmd2) Then Flag = True
            Case "2" : errymd += "이하" : If Trim(Ymd) <= Trim(sYmd2) Then Flag = True
            Case "3" : errymd += "초과" : If Trim(Ymd) > Trim(sYmd2) Then Flag = True
            Case "4" : errymd += "이상" : If Trim(Ymd) >= Trim(sYmd2) Then Flag = True
        End Select
        If Flag Then
            DurAgeCheck = True
            durMessage = ysMyung + "[" + yCode + "] 은(는) " + errymd + " 연령금기입니다."
        End If
    End Function

    ''' <summary>
    ''' Reads every yakga row with the same ingredient group (characters 1 to 4) and character 7
    ''' whose form (characters 7 to 9) is one of the tablet or capsule codes in the IN clause,
    ''' effective on or before Ymd.
    ''' </summary>
    Private Function liquidToMedSeek(Sungbun As String, Ymd As String) As Boolean
        '-- 내용액제이면 동일성분의 정제, 캡슐제 중 급여인 의약품이 있을 경우 True
        '-- 없는 경우 False
        Dim yaTable As New DataTable
        Dim sSql As String
        Dim yaCode As String = ""
        Dim tYaCode As String = ""
        Dim searchResult As Boolean = False

        sSql = " SELECT ya_code, ya_bigub FROM yakga "
        sSql += " WHERE LEFT(ya_sungbun, 4) = '" + SqlText(Left(Sungbun, 4)) + "' "
        sSql += " AND MID(ya_sungbun, 7, 1) = '" + SqlText(Mid(Sungbun, 7, 1)) + "' "
        sSql += " AND MID(ya_sungbun, 7, 3) IN ( 'ATB', 'ACH', 'ACS', 'ACE', 'ATE', 'ATR', 'ACR' ) "
        sSql += " AND ya_ymd <= '" + SqlText(Ymd) + "' "
        sSql += " ORDER BY ya_code ASC, ya_ymd DESC "
        yaTable = My_SELECT(myCon, sSql, WSREC.DBDir)
        ' Rows arrive grouped by ya_code with the newest ya_ymd first, so only each code's newest
        ' row is judged. A "급여" row returns True at once; otherwise the code is remembered and its
        ' older rows are skipped. A code whose newest row is not "급여" never counts, even if an
        ' older row is.
        If yaTable.Rows.Count = 0 Then
            searchResult = False
        Else
            For xRow As Integer = 0 To yaTable.Rows.Count - 1
                yaCode = Trim(yaTable.Rows(xRow).Item("ya_code") & "")
                If Trim(tYaCode) <> Trim(yaCode) Then
                    Dim yaBigub As String = Trim(Trim(yaTable.Rows(xRow).Item("ya_bigub") & ""))
                    If yaBigub = "급여" Then
                        searchResult = True
                        Exit For
                    Else
                        tYaCode = Trim(yaCode)
                    End If
                End If
            Next
        End If
        yaTable = Nothing
        liquidToMedSeek = searchResult
    End Function

    ''' <summary>
    ''' Builds a new array of the oprnR entries whose Ymd-to-Eymd window contains Ymd, comparing
    ''' yyyyMMdd text. Index 0 of both arrays is a placeholder: the loop starts at 1 and the result
    ''' begins with one empty slot. An empty Eymd sorts below any date, so entries without an end
    ''' date are dropped here.
    ''' </summary>
    Public Function prnDateValidate(oprnR() As prnRecord, Ymd As String) As prnRecord()
        Dim wprnR() As prnRecord = Nothing
        ReDim Preserve wprnR(0)
        Dim i As Integer
        For i = 1 To UBound(oprnR)
            '-- 출력물에 ey TAG에 유효한 약만 처방소계로 가져온다
            If Trim(oprnR(i).Ymd) > Trim(Ymd) Or Trim(oprnR(i).Eymd) < Trim(Ymd) Then GoTo NextPrn

            ' prnRecordAdd skips an entry whose Auto is already present.
            prnRecordAdd(wprnR, oprnR(i))
NextPrn:
        Next

        prnDateValidate = wprnR
    End Function


    ''' <summary>
    ''' Appends to ojyR a jyRecord built from each prescription entry that has a code, marked with
    ''' Wecode "*", jyEtc10 "P" and Etc8 = Jinchal. An entry is appended only when prnYsSeek finds
    ''' its code and it meets the drug conditions below. Existing items are kept, and ojyR must
    ''' already be allocated because its UBound is read first.
    ''' </summary>
    Public Sub prnDurAdd(ByRef ojyR() As pelnodexCalculateStructure.clsCalculateStructure.jyRecord, oprnR() As prnRecord, Jinchal As String, Ymd As String)
        Dim wojyR As New pelnodexCalculateStructure.clsCalculateStructure.jyRecord
        Dim Uoj As Long = 0
        Dim i As Long = 0

        Uoj = UBound(ojyR)
        For i = 1 To UBound(oprnR)
            If Trim(oprnR(i).ysCode) = "" Then GoTo NextRow

            jyRecordClear(wojyR)
            wojyR.Auto = 0
            wojyR.Saup = oprnR(i).Saup
            wojyR.Jinchal = Jinchal
            wojyR.Ymd = Ymd
            wojyR.ysCode = oprnR(i).ysCode
            wojyR.Myung = oprnR(i).ysMyung
            wojyR.Wecode = "*"
            wojyR.Ilto = oprnR(i).Ilto
            wojyR.Haesu = oprnR(i).Haesu
            wojyR.Chongto = oprnR(i).Chongto
            ' Htoyak is Ilto / Haesu rounded to four places. It stays 1 when Haesu is 0, so no
            ' division by zero occurs. For example, Ilto 2 with Haesu 3 gives 0.6667.
            wojyR.Htoyak = 1
            If wojyR.Haesu > 0 Then wojyR.Htoyak = RoundD(wojyR.Ilto / wojyR.Haesu, 4, False, "")
            wojyR.Yongbup = oprnR(i).Yongbup
            wojyR.Chamgo = oprnR(i).Chamgo
            wojyR.hCode = oprnR(i).hCode
            wojyR.mcCode = oprnR(i).mCode
            wojyR.Etc8 = Jinchal
            wojyR.jyEtc10 = "P"
            ' prnYsSeek fills yCode, Sungbun and Yakgu from the newest ys/jk row on or before Ymd.
            ' orderNumber and jyEtc6 are set for every found code, even when the entry is not
            ' appended.
            If prnYsSeek(wojyR.ysCode, wojyR.Ymd, wojyR.yCode, wojyR.Sungbun, wojyR.Yakgu) = True Then
                wojyR.orderNumber = oprnR(i).inDate
                wojyR.jyEtc6 = 1
                ' Because And binds tighter than Or, hCode "03" qualifies on any date while "04"
                ' qualifies only from the cut-off date. In addition, Yakgu must be 3 or 4, yCode
                ' nine characters, Sungbun nine characters with a numeric first six, and Gu
                ' neither 8 nor 9.
                If (Trim(wojyR.hCode) = "03" Or Trim(wojyR.hCode) = "04" And Trim(Ymd) >= "20170101") _
                    And (Trim(wojyR.Yakgu) = "3" Or Trim(wojyR.Yakgu) = "4") And Trim(wojyR.Sungbun) <> "" And Trim(wojyR.yCode) <> "" _
                    AndAlso Len(wojyR.yCode) = 9 AndAlso Not (Len(wojyR.Sungbun) <> 9 Or Not IsNumeric(Mid(wojyR.Sungbun, 1, 6))) _
                    AndAlso Not (Trim(wojyR.Gu) = "8" Or Trim(wojyR.Gu) = "9") Then
                    ' An entry with dpGubun 04, 05 or 06 and a non-empty dpCode is dropped before
                    ' appending.
                    Select Case Trim(wojyR.dpGubun)
                        Case "04", "05", "06"
                            If Trim(wojyR.dpCode) <> "" Then GoTo NextRow
                    End Select
                    Uoj = Uoj + 1
                    ReDim Preserve ojyR(Uoj)
                    ojyR(Uoj) = wojyR
                End If
            End If
NextRow:
        Next
    End Sub
    ''' <summary>
    ''' Merges two sources into one list: first the in-memory oprnR entries valid on Ymd, then odr
    ''' rows from the database. Duplicates are removed by Auto through prnRecordAdd, and prnChanged
    ''' reports whether any database row is dated exactly Ymd.
    ''' </summary>
    Public Function prnReadForDUR(Saup As String, Chart As String, Ibymd As String, Ymd As String, oprnR() As prnRecord,
                               Optional Symd As String = "",
                               Optional callFromEntry As Boolean = False,
                               Optional callFromByEntry As Boolean = False,
                               Optional ByRef prnChanged As Boolean = False) As prnRecord()
        Dim prnTable As New DataTable
        Dim prnRow As DataRow
        Dim prn As prnRecord
        Dim wprnR() As prnRecord = Nothing
        Dim i As Long
        Dim sSql As String

        ReDim Preserve wprnR(0)
        For i = 1 To UBound(oprnR)
            '-- 출력물에 ey TAG에 유효한 약만 처방소계로 가져온다
            If Trim(oprnR(i).Ymd) > Trim(Ymd) Or Trim(oprnR(i).Eymd) < Trim(Ymd) Then GoTo NextPrn

            prnRecordAdd(wprnR, oprnR(i))
NextPrn:
        Next

        prnChanged = False
        sSql = ""
        sSql += vbLf + "SELECT * "
        sSql += vbLf + "FROM odr "
        sSql += vbLf + "WHERE or_saup = '" + SqlText(Saup) + "' "
        sSql += vbLf + "  AND or_chart = '" + SqlText(Chart) + "' "
        sSql += vbLf + "  AND or_ibymd = '" + SqlText(Ibymd) + "' "
        ' Calls from the entry screens read from the admission date Ibymd onward. Other callers
        ' supply the start in Symd, and an empty Symd matches every or_ymd because any date string
        ' is >= "".
        If callFromEntry Or callFromByEntry Then
            sSql += vbLf + "  AND or_ymd >= '" + SqlText(Ibymd) + "' "
            sSql += vbLf + "  AND or_ymd <= '" + SqlText(Ymd) + "' "
        Else
            sSql += vbLf + "  AND or_ymd >= '" + SqlText(Symd) + "' "
            sSql += vbLf + "  AND or_ymd <= '" + SqlText(Ymd) + "' "
        End If
        sSql += vbLf + "  AND ( or_gubun = 'C' OR or_gubun = 'D'  OR or_gubun = 'R' ) "
        ' Only C, D and R entries that are not DC'd and whose end date is empty or not before Ymd
        ' are read, ordered by date, type and or_dup.
        sSql += vbLf + "  AND ( or_eymd = '' OR ( or_eymd <> '' AND or_eymd >= '" + SqlText(Ymd) + "' ))  "
        sSql += vbLf + "  AND or_dc <> '1' "
        sSql += vbLf + "ORDER BY or_ymd ASC, or_gubun ASC, or_dup ASC "
        prnTable = My_SELECT(myCon, sSql, WSREC.DBDir)
        ' With no rows, the filtered in-memory list is returned as it is and prnChanged stays
        ' False.
        If prnTable.Rows.Count = 0 Then
            prnTable = Nothing
            prnReadForDUR = wprnR
            Exit Function
        End If

        For Each prnRow In prnTable.Rows
            prn = prnReadFromRs(prnRow)
            ' Unlike prnDateValidate, an empty Eymd here means no end date and keeps the row. Rows
            ' with neither a code nor a name are ignored.
            If Trim(prn.Ymd) > Trim(Ymd) Or (Trim(prn.Eymd) <> "" And Trim(prn.Eymd) < Trim(Ymd)) Then GoTo NextPrnRow
            If Trim(prn.ysCode) = "" And Trim(prn.ysMyung) = "" Then GoTo NextPrnRow
            If Trim(prn.Ymd) = Trim(Ymd) Then prnChanged = True
            prnRecordAdd(wprnR, prn)
NextPrnRow:
        Next

        prnTable = Nothing
        prnReadForDUR = wprnR
    End Function

    ''' <summary>
    ''' Assigns empty strings to the text fields and 0 to the numeric fields it names.
    ''' </summary>
    Public Sub prnRecordClear(oprnR As prnRecord)
        With oprnR
            .Auto = 0
            .Saup = ""
            .Chart = ""
            .Ibymd = ""
            .Ymd = ""
            .Eymd = ""
            .Gubun = ""
            .Dup = 0
            .ysCode = ""
            .ysMyung = ""
            .Ilto = 0
            .Haesu = 0
            .Chongto = 0
            .Yongbup = ""
            .Chamgo = ""
            .hCode = ""
            .mCode = ""

            .Usernmae = ""
            .DC = ""
            .inDate = ""
            .Update = ""
            .dcDate = ""

            .upUser = ""
            .dcUser = ""
            .inSign = 0
            .upSign = 0
            .dcSign = 0

            .inCert = ""
            .upCert = ""
            .dcCert = ""

            .Etc1 = ""
            .Etc2 = ""
            .Etc3 = ""
            .Etc4 = ""
            .Etc5 = ""
        End With
    End Sub

    ''' <summary>
    ''' Maps one odr DataRow to a prnRecord. Text columns are trimmed, with DBNull turned into "" by
    ''' &amp; "". Numeric columns (or_auto, or_dup, or_ilto, or_haesu, or_chongto) are assigned
    ''' directly, and the three sign fields are always 0.
    ''' </summary>
    Public Function prnReadFromRs(dR As DataRow) As prnRecord
        Dim o As New prnRecord

        prnRecordClear(o)
        With o
            .Auto = dR("or_auto")
            .Saup = Trim(dR("or_saup") & "")
            .Chart = Trim(dR("or_chart") & "")
            .Ibymd = Trim(dR("or_ibymd") & "")
            .Ymd = Trim(dR("or_ymd") & "")
            .Eymd = Trim(dR("or_eymd") & "")
            .Gubun = Trim(dR("or_gubun") & "")
            .Dup = dR("or_dup")
            .ysCode = Trim(dR("or_code") & "")
            .ysMyung = Trim(dR("or_myung") & "")
            .Ilto = dR("or_ilto")
            .Haesu = dR("or_haesu")
            .Chongto = dR("or_chongto")
            .Yongbup = Trim(dR("or_yongbup") & "")
            .Chamgo = Trim(dR("or_chamgo") & "")
            .hCode = Trim(dR("or_hcode") & "")
            .mCode = Trim(dR("or_mcode") & "")
            .Usernmae = Trim(dR("or_username") & "")
            .DC = Trim(dR("or_dc") & "")
            .inDate = Trim(dR("or_indate") & "")
            .Update = Trim(dR("or_update") & "")
            .dcDate = Trim(dR("or_dcdate") & "")

            .upUser = Trim(dR("or_upuser") & "")
            .dcUser = Trim(dR("or_dcuser") & "")
            .inSign = 0
            .upSign = 0
            .dcSign = 0

            .inCert = Trim(dR("or_incert") & "")
            .upCert = Trim(dR("or_upcert") & "")
            .dcCert = Trim(dR("or_dccert") & "")

            .Etc1 = Trim(dR("or_etc1") & "")
            .Etc2 = Trim(dR("or_etc2") & "")
            .Etc3 = Trim(dR("or_etc3") & "")
            .Etc4 = Trim(dR("or_etc4") & "")
            .Etc5 = Trim(dR("or_etc5") & "")
        End With
        prnReadFromRs = o
    End Function

    ''' <summary>
    ''' One prescription entry as read from odr. Auto is its identity for deduplication, and Ymd and
    ''' Eymd are yyyyMMdd text compared as strings to decide whether the entry is valid on a date.
    ''' </summary>
    Public Structure prnRecord
        Dim Auto As Double
        Dim Saup As String
        Dim Chart As String
        Dim Ibymd As String
        Dim Ymd As String
        Dim Eymd As String
        Dim Gubun As String
        Dim Dup As Long
        Dim ysCode As String
        Dim ysMyung As String
        Dim Ilto As Double
        Dim Haesu As Long
        Dim Chongto As Long

        Dim Yongbup As String
        Dim Chamgo As String
        Dim oneDose As String
        Dim interval As String
        Dim maxHaesu As String
        Dim hCode As String
        Dim mCode As String

        Dim Usernmae As String
        Dim DC As String
        Dim inDate As String
        Dim Update As String
        Dim dcDate As String
        Dim upUser As String
        Dim dcUser As String
        Dim inSign As Long
        Dim upSign As Long
        Dim dcSign As Long
        Dim inCert As String
        Dim upCert As String
        Dim dcCert As String

        Dim Etc1 As String
        Dim Etc2 As String
        Dim Etc3 As String
        Dim Etc4 As String
        Dim Etc5 As String
    End Structure

    ''' <summary>
    ''' Appends tprnR unless an element with the same Auto already exists, growing the array by one
    ''' with ReDim Preserve. The scan includes slot 0, whose placeholder has Auto 0, so a record
    ''' whose Auto is 0 is never added.
    ''' </summary>
    Public Sub prnRecordAdd(ByRef prnR() As prnRecord, tprnR As prnRecord)
        Dim i As Long = 0
        Dim yesAdd As Boolean = False
        Dim Upr As Long = 0

        Upr = UBound(prnR)
        '-- 자료 불러 올때를 대비하여 코드 추가
        yesAdd = False
        For i = 0 To Upr
            If prnR(i).Auto = tprnR.Auto Then
                yesAdd = True
                Exit For
            End If
        Next
        If yesAdd = False Then
            '-- 추가
            Upr = Upr + 1
            ReDim Preserve prnR(Upr)
            prnR(Upr) = tprnR
        End If

    End Sub

    ''' <summary>
    ''' Assigns neutral values to each jyRecord field it names: empty strings for text and 0 for the
    ''' numeric ones.
    ''' </summary>
    Public Sub jyRecordClear(ojyR As pelnodexCalculateStructure.clsCalculateStructure.jyRecord)
        With ojyR
            .Auto = 0
            .oAuto = 0
            .jrAuto = 0
            .Saup = ""
            .Weibgu = ""
            .Chart = ""
            .Yuhyung = ""
            .Jinchal = ""
            .Dd = ""
            .Ymd = ""
            .Dup = 0
            .mcAuto = 0
            .ysCode = ""
            .Myung = ""
            .Gu = ""
            .Wecode = ""
            .Danga = 0
            .Jumsu = 0
            .Ilto = 0
            .Haesu = 0
            .Chongto = 0
            .Htoyak = 0
            .Yongbup = ""
            .Simya = ""
            .Changeymd = ""
            .Extendcode = ""
            .Gyobu = 0
            .Kumak = 0
            .hCode = ""
            .mCode = ""
            .Yakgu = ""
            .Sutakgu = ""
            .Yoyangno = ""
            .Gumsaymd = ""
            .Gasan = ""
            .Yewe = ""
            .dCode = ""
            .Amp = ""
            .yCode = ""
            .Tejang = 0
            .ghChk = ""
            .smChk = ""
            .naiChk = ""
            .xrayChk = ""
            .maChk = ""
            .ycodeChk = ""
            .noinChk = ""
            .gsChk = ""
            .weChk = ""
            .AddPct = 0
            .MinusPct = 0
            .Send = ""
            .bCode = ""
            .jCode = ""
            .Dur = ""
            .Age = ""
            .AgeDanwi = ""
            .Sungbun = ""
            .NotLDRG = ""
            .Bigup = ""
            .Bohoon = ""
            .NotJumsu = ""

            .spCode = ""

            .Giwang = ""
            .dpGubun = ""
            .dpCode = ""
            .SutakKiho = ""
            .Chamgo = ""
            .BaseIlto = 0
            .Bs = ""
            .rIlto = 0
            .mIlto = 0
            .lIlto = 0
            .dIlto = 0
            .bIlto = 0
            .ybChasu = ""
            .mcCode = ""

            .OldJy = 0
            .OldJyAuto = 0

            .Jy1 = ""
            .Jy2 = ""
            .Jy3 = ""
            .Jy4 = ""
            .Jy5 = ""
            .Jy6 = ""
            .Jy7 = ""
            .Jy8 = ""
            .Jy9 = ""
            .Jy10 = ""

            .Username = ""
            .Gonghyu = ""
            .Stat = ""
            .pGu = ""
            .pWecode = ""
            .pIlto = 0
            .pHaesu = 0
            .pChongto = 0
            .pYongbup = ""
            .pSimya = ""
            .pGonghyu = ""
            .pStat = ""
            .pGsChk = ""
            .pExtendcode = ""
            .pChamgo = ""
            .pGiwang = ""
            .pdpGubun = ""
            .pdpCode = ""
            .pSend = ""

            .oGu = ""
            .oWecode = ""
            .oIlto = 0
            .oHaesu = 0
            .oChongto = 0
            .oYongbup = ""
            .oSimya = ""
            .oGonghyu = ""
            .oStat = ""
            .oGsChk = ""
            .oExtendcode = ""
            .oChamgo = ""
            .oGiwang = ""
            .odpGubun = ""
            .odpCode = ""
            .oSend = ""

            .Changed = ""
            .DC = ""
            .OrderDay = ""
            .OrderChongto = 0
            .TewonYak = ""

            .docDate = ""
            .dcDate = ""
            .puDate = ""
            .actDate = ""

            .docUser = ""
            .upUser = ""
            .dcUser = ""
            .puUser = ""
            .actUser = ""

            .inSign = ""
            .docSign = ""
            .upSign = ""
            .dcSign = ""
            .puSign = 0
            .actSign = 0

            .inCert = ""
            .docCert = ""
            .upCert = ""
            .dcCert = ""
            .puCert = ""
            .actCert = ""

            .Etc1 = ""
            .Etc2 = ""
            .Etc3 = ""
            .Etc4 = ""
            .Etc5 = ""
            .Etc6 = ""
            .Etc7 = ""
            .Etc8 = ""
            .Etc9 = ""
            .Etc10 = ""
            .Etc11 = ""
            .Etc12 = ""
            .Etc13 = ""
            .Etc14 = ""
            .Etc15 = ""

            .Jy11 = ""
            .Jy12 = ""
            .Jy13 = ""
            .Jy14 = ""
            .Jy15 = ""
            .Jy16 = ""
            .Jy17 = ""
            .Jy18 = ""
            .Jy19 = ""
            .Jy20 = ""

            .Jy21 = ""
            .Jy22 = ""
            .Jy23 = ""
            .Jy24 = ""
            .Jy25 = ""
            .Jy26 = ""
            .Jy27 = ""
            .Jy28 = ""
            .Jy29 = ""
            .Jy30 = ""

            .Jy31 = ""
            .Jy32 = ""
            .Jy33 = ""
            .Jy34 = ""
            .Jy35 = ""
            .Jy36 = ""
            .Jy37 = ""
            .Jy38 = ""
            .Jy39 = ""
            .Jy40 = ""

            .durType = ""
            .durReason = ""
            .inJinchal = ""
            .docKind = ""
            .docMeonheo = ""
            .dcReason = ""
            .hyMediCheck = ""
            .erUse = ""
            .accoutCheck = ""
            .orderNumber = ""
            .durNumber = ""
            .jyEtc1 = ""
            .jyEtc2 = ""
            .jyEtc3 = ""
            .jyEtc4 = ""
            .jyEtc5 = ""
            .jyEtc6 = ""
            .jyEtc7 = ""
            .jyEtc8 = ""
            .jyEtc9 = ""
            .jyEtc10 = ""
        End With
    End Sub

    ''' <summary>
    ''' Loads one day's jy lines of a visit into ojyR, joined with ys master data and priced from
    ''' jk. It returns False without touching ojyR when no line matches, and True otherwise. Lines
    ''' are appended after ojyR's current upper bound, so the array must already exist.
    ''' </summary>
    Public Function jyReadForDUR(dbName As String, jyIndex As String, ojrR As pelnodexCalculateStructure.clsCalculateStructure.jrRecord, ByRef ojyR() As pelnodexCalculateStructure.clsCalculateStructure.jyRecord, Optional callFromEntry As Boolean = False) As Boolean
        Dim jyTable As DataTable
        Dim sSql As String
        Dim wojyR As New pelnodexCalculateStructure.clsCalculateStructure.jyRecord
        Dim Uoj As Long
        ' The jy table name is jyIndex followed by the first six characters, year and month, of
        ' ojrR.Ymd. That table is read from database dbName + Saup, while ys is qualified with
        ' WSREC.DBDir.
        Dim jyIndexYM As String = jyIndex + Mid(ojrR.Ymd, 1, 6)

        sSql = String.Format(" SELECT {0}.*,
                        ys_ilto, ys_hmcode, ys_yakgu, ys_sutakgu, ys_yoyangno, ys_yewe, ys_dcode, ys_amp, ys_wechk, ys_sungbun, ys_maxilto, ys_etc1, ys_etc2, ys_etc3, ys_etc4
                 FROM {1}
                   INNER JOIN {2}.ys 
                   ON jy_yscode = ys_code 
                 WHERE jy_saup = '{3}' 
                   AND jy_weibgu = '{4}'
                   AND jy_chart = '{5}' 
                   AND jy_yuhyung = '{6}' ",
                            jyIndexYM, jyIndexYM, WSREC.DBDir,
                            SqlText(ojrR.Saup), SqlText(ojrR.Weibgu), SqlText(ojrR.Chart), SqlText(ojrR.Yuhyung))
        ' Lines are narrowed by jy_jinchal only when the saup's kSetup10 is "M" or its kSetup28 is
        ' "Y". deletePhamacyUpdateFromDate and nimsEndExist apply the same rule.
        If UCase(Trim(WKSREC(ojrR.Saup).kSetup10)) = "M" Or UCase(Trim(WKSREC(ojrR.Saup).kSetup28)) = "Y" Then
            sSql += vbLf + "  AND jy_jinchal = '" + SqlText(ojrR.Jinchal) + "' "
        End If
        sSql += vbLf + "  AND jy_ymd = '" + SqlText(ojrR.Ymd) + "' "
        ' Only lines with hCode 03 or 04 that are not DC'd and whose jy_etc16 is not "1" are read,
        ' ordered by jy_dup.
        sSql += vbLf + "  AND jy_hcode IN ( '03', '04' ) "
        sSql += vbLf + "  AND IFNULL(jy_etc16, '') <> '1' "
        sSql += vbLf + "  AND jy_dc <> '1' "
        sSql += vbLf + "ORDER BY jy_dup ASC "
        jyTable = My_SELECT(myCon, sSql, dbName + ojrR.Saup)
        If jyTable.Rows.Count = 0 Then
            jyTable = Nothing
            jyReadForDUR = False
            Exit Function
        End If

        Dim jyKeys As New List(Of String)
        Dim jkKeys As New List(Of String)
        Dim errJkTable As DataTable
        Dim tKey As String
        Dim tKey2 As String

        ' Collects the distinct codes and dates so that all jk price rows come from a single query
        ' rather than one query per line. Every line shares ojrR.Ymd, so jkKeys.Max() equals that
        ' date.
        For Each jyRow As DataRow In jyTable.Rows
            tKey = Trim(jyRow("jy_yscode") & "")
            tKey2 = Trim(jyRow("jy_ymd") & "")
            If Not tKey = "" AndAlso Not jyKeys.Contains(tKey) Then jyKeys.Add(tKey)
            If Not tKey2 = "" AndAlso Not jkKeys.Contains(tKey2) Then jkKeys.Add(tKey2)
        Next

        sSql = String.Format(" SELECT jk_code, jk_ymd, jk_kormyung, jk_bodanga, jk_jbdanga, jk_ildanga, jk_bogasan, jk_jbgasan, jk_sjgasan, jk_bogu
                           ,jk_jbgu, jk_sjgu,jk_ycode, jk_tejang, jk_ghcheck, jk_smcheck, jk_naicheck, jk_xraycheck, jk_macheck
                           ,jk_ycodecheck, jk_noincheck, jk_ymd, jk_addpct, jk_minuspct, jk_dur, jk_age, jk_agedanwi
                           ,jk_extend, jk_daeche, jk_bokdanga, jk_etc1, jk_etc2, jk_etc3
                    FROM jk WHERE jk_code IN ('{0}') AND jk_ymd <= '{1}' 
                    ORDER BY NULL ", Join(jyKeys.Select(Function(key) SqlText(key)).ToArray(), "','"), SqlText(jkKeys.Max()))
        errJkTable = My_SELECT(myCon, sSql, WSREC.DBDir)
        ' The composite key on jk_code and jk_ymd makes each price version unique in memory; a
        ' duplicate pair returned by the query would make this assignment throw.
        errJkTable.PrimaryKey = New DataColumn() {errJkTable.Columns("jk_code"), errJkTable.Columns("jk_ymd")}

        Uoj = UBound(ojyR)
        For Each jyRow As DataRow In jyTable.Rows
            jyRecordClear(wojyR)
            wojyR.Auto = jyRow("jy_auto")
            wojyR.OldJyAuto = wojyR.Auto
            wojyR.Dup = jyRow("jy_dup")
            wojyR.OldJy = wojyR.Dup
            wojyR.ysCode = Trim(jyRow("jy_yscode") & "")
            wojyR.Gu = Trim(jyRow("jy_gu") & "")
            wojyR.Wecode = Trim(jyRow("jy_wecode") & "")
            wojyR.Send = Trim(jyRow("jy_send") & "")
            wojyR.bCode = Trim(jyRow("jy_bcode") & "")
            wojyR.jCode = Trim(jyRow("jy_jcode") & "")
            wojyR.Myung = Trim(jyRow("jy_myung") & "")
            wojyR.BaseIlto = 1
            If IsNumeric(Trim(jyRow("ys_ilto") & "")) Then wojyR.BaseIlto = CDec(jyRow("ys_ilto"))
            wojyR.hCode = Mid(Trim(jyRow("ys_hmcode") & ""), 1, 2)
            wojyR.mCode = Mid(Trim(jyRow("ys_hmcode") & ""), 3, 2)
            wojyR.Yakgu = Trim(jyRow("ys_yakgu") & "")
            wojyR.Sutakgu = Trim(jyRow("ys_sutakgu") & "")
            wojyR.Yoyangno = jyRow("ys_yoyangno") & ""
            wojyR.Yewe = Trim(jyRow("ys_yewe") & "")
            wojyR.dCode = Trim(jyRow("ys_dcode") & "")
            wojyR.Amp = Trim(jyRow("ys_amp") & "")
            If Trim(wojyR.Amp) <> "1" And Trim(wojyR.Amp) <> "2" Then wojyR.Amp = 0
            wojyR.weChk = "N"
            If Trim(jyRow("ys_wechk") & "") = "Y" Then wojyR.weChk = "Y"
            wojyR.Sungbun = Trim(jyRow("ys_sungbun") & "")
            wojyR.Jy16 = jyRow("ys_maxilto")
            If Not IsNumeric(wojyR.Jy16) Then wojyR.Jy16 = 0
            wojyR.spCode = Trim(jyRow("ys_etc1") & "")
            wojyR.Jy28 = Trim(jyRow("ys_etc2") & "")
            wojyR.NotLDRG = Mid(Trim(jyRow("ys_etc3") & ""), 1, 1)
            wojyR.Bigup = Mid(Trim(jyRow("ys_etc3") & ""), 2, 1)
            wojyR.Bohoon = Mid(Trim(jyRow("ys_etc3") & ""), 3, 1)
            wojyR.Jy20 = Mid(Trim(jyRow("ys_etc3") & ""), 4, 1)
            wojyR.Jy21 = Mid(Trim(jyRow("ys_etc3") & ""), 5, 1)
            wojyR.Jy27 = Mid(Trim(jyRow("ys_etc3") & ""), 6, 1)
            wojyR.NotJumsu = Trim(jyRow("ys_etc4") & "")

            ' For each line, the newest jk row on or before ojrR.Ymd supplies the name, price and
            ' flags. Without such a row these fields keep their cleared values, and the line is
            ' still added.
            Dim jkRows() As DataRow = errJkTable.Select(String.Format("jk_code = '{0}' AND jk_ymd <= '{1}'", wojyR.ysCode, ojrR.Ymd), "jk_ymd DESC")
            If jkRows.Length > 0 Then
                If Trim(wojyR.Myung) = "" Then wojyR.Myung = jkRows(0)("jk_kormyung") & ""
                ' Unit price precedence: jk_bodanga by default, jk_ildanga for Yuhyung 06,
                ' jk_jbdanga for 07. After that, Gu "2" forces jk_ildanga and Gu "8" or "9" forces
                ' 0, overriding the Yuhyung choice; Jumsu copies the final Danga.
                wojyR.Danga = 0
                If IsNumeric(Trim(jkRows(0)("jk_bodanga") & "")) Then wojyR.Danga = CDec(Trim(jkRows(0)("jk_bodanga") & ""))
                '요양기관 유형이 06이면 bodanga대신 ildanga사용
                If Trim(ojrR.Yuhyung) = "06" Then
                    wojyR.Danga = 0
                    If IsNumeric(Trim(jkRows(0)("jk_ildanga") & "")) Then wojyR.Danga = CDec(Trim(jkRows(0)("jk_ildanga") & ""))
                End If
                If Trim(ojrR.Yuhyung) = "07" Then
                    wojyR.Danga = 0
                    If IsNumeric(Trim(jkRows(0)("jk_jbdanga") & "")) Then wojyR.Danga = CDec(Trim(jkRows(0)("jk_jbdanga") & ""))
                End If
                If Trim(wojyR.Gu) = "2" Then
                    wojyR.Danga = 0
                    If IsNumeric(Trim(jkRows(0)("jk_ildanga") & "")) Then wojyR.Danga = CDec(Trim(jkRows(0)("jk_ildanga") & ""))
                ElseIf Trim(wojyR.Gu) = "8" Or Trim(wojyR.Gu) = "9" Then
                    wojyR.Danga = 0
                End If
                wojyR.Jumsu = wojyR.Danga
                ' Jy1 and Gasan follow Yuhyung: the jb columns for 07, the sj columns for 08, and
                ' the bo columns otherwise.
                wojyR.Jy1 = Trim(jkRows(0)("jk_bogu") & "")
                wojyR.Gasan = Trim(jkRows(0)("jk_bogasan") & "")

                If Trim(ojrR.Yuhyung) = "07" Then
                    wojyR.Jy1 = Trim(jkRows(0)("jk_jbgu") & "")
                    wojyR.Gasan = Trim(jkRows(0)("jk_jbgasan") & "")
                End If
                If Trim(ojrR.Yuhyung) = "08" Then
                    wojyR.Jy1 = Trim(jkRows(0)("jk_sjgu") & "")
                    wojyR.Gasan = Trim(jkRows(0)("jk_sjgasan") & "")
                End If

                ' Sutakgu and Yoyangno are kept only for hCode 09 with Yakgu 1 and a Sutakgu above
                ' "00"; every other line has both cleared.
                If Not (Trim(wojyR.hCode) = "09" And Trim(wojyR.Yakgu) = "1" And Trim(wojyR.Sutakgu) > "00") Then
                    wojyR.Sutakgu = ""
                    wojyR.Yoyangno = ""
                End If
                wojyR.yCode = Trim(jkRows(0)("jk_ycode") & "")
                wojyR.Tejang = 0
                If IsNumeric(Trim(jkRows(0)("jk_tejang") & "")) Then wojyR.Tejang = CDec(jkRows(0)("jk_tejang"))

                ' The gh, sm, nai and noin flags are inverted, so a jk "Y" gives "N" and anything
                ' else gives "Y". The xray, ma and ycode flags copy "Y" directly and default to
                ' "N".
                wojyR.ghChk = "Y"
                If Trim(jkRows(0)("jk_ghcheck") & "") = "Y" Then wojyR.ghChk = "N"
                wojyR.smChk = "Y"
                If Trim(jkRows(0)("jk_smcheck") & "") = "Y" Then wojyR.smChk = "N"
                wojyR.naiChk = "Y"
                If Trim(jkRows(0)("jk_naicheck") & "") = "Y" Then wojyR.naiChk = "N"
                wojyR.noinChk = "Y"
                If Trim(jkRows(0)("jk_noincheck") & "") = "Y" Then wojyR.noinChk = "N"
                wojyR.xrayChk = "N"
                If Trim(jkRows(0)("jk_xraycheck") & "") = "Y" Then
                    wojyR.xrayChk = "Y"
                End If
                wojyR.maChk = "N"
                If Trim(jkRows(0)("jk_macheck") & "") = "Y" Then
                    wojyR.maChk = "Y"
                End If
                wojyR.ycodeChk = "N"
                If Trim(jkRows(0)("jk_ycodecheck") & "") = "Y" Then
                    wojyR.ycodeChk = "Y"
                End If
                wojyR.AddPct = 0
                If IsNumeric(Trim(jkRows(0)("jk_addpct") & "")) Then wojyR.AddPct = CDec(Trim(jkRows(0)("jk_addpct") & ""))
                wojyR.MinusPct = 0
                If IsNumeric(Trim(jkRows(0)("jk_minuspct") & "")) Then wojyR.MinusPct = jkRows(0)("jk_minuspct")
                wojyR.Dur = Trim(jkRows(0)("jk_dur") & "")
                wojyR.Age = Trim(jkRows(0)("jk_age") & "")
                wojyR.AgeDanwi = Trim(jkRows(0)("jk_agedanwi") & "")
                wojyR.Jy22 = ""
                wojyR.Jy23 = 0
                wojyR.Jy24 = 0
                wojyR.Jy35 = 0
                wojyR.Jy39 = 0
                ' Jy21 is the fifth character of ys_etc3. When it is "1", getYsFormula fills Jy22
                ' and the numeric Jy23, Jy24, Jy35 and Jy39, which otherwise stay empty or 0.
                If Trim(wojyR.Jy21) = "1" Then
                    wojyR.Jy22 = clsCalcModule.getYsFormula("0", wojyR.ysCode, ojrR.Ymd, wojyR.Jy23, wojyR.Jy24, wojyR.Jy35, wojyR.Jy39)
                End If

                wojyR.Jy14 = Trim(jkRows(0)("jk_extend") & "")
                wojyR.Jy15 = Trim(jkRows(0)("jk_daeche") & "")
                wojyR.Jy17 = 0
                If IsNumeric(Trim(jkRows(0)("jk_bokdanga") & "")) Then wojyR.Jy17 = CDec(Trim(jkRows(0)("jk_bokdanga") & ""))
                ' Jy17 holds jk_bokdanga unless the visit falls on or after the cut-off date and
                ' jk_etc1 is "1", in which case it is 0.
                If Trim(ojrR.Ymd) >= "20110228" And Trim(jkRows(0)("jk_etc1") & "") = "1" Then wojyR.Jy17 = 0
                wojyR.Jy29 = Trim(jkRows(0)("jk_ymd") & "")
                wojyR.Jy34 = Trim(jkRows(0)("jk_etc2") & "")
                wojyR.Jy37 = Trim(jkRows(0)("jk_etc3") & "")
                If Trim(wojyR.Jy37) <> "1" Then wojyR.Jy37 = "0"
            End If
            jkRows = Nothing
            ' 2015.10.02 jy_mcauto추가 
            wojyR.mcAuto = jyRow("jy_mcauto")
            wojyR.mcCode = Trim(jyRow("jy_etc1") & "")
            wojyR.Ilto = CDec(jyRow("jy_ilto"))
            wojyR.Haesu = jyRow("jy_haesu")
            wojyR.Chongto = jyRow("jy_chongto")
            wojyR.Htoyak = jyRow("jy_htoyak")
            wojyR.Yongbup = GetStr(Trim(jyRow("jy_yongbup") & ""), 0)
            wojyR.Chamgo = Trim(jyRow("jy_chamgo") & "")
            wojyR.Simya = Trim(jyRow("jy_simya") & "")
            wojyR.gsChk = Trim(jyRow("jy_gschk") & "")
            wojyR.Extendcode = Trim(jyRow("jy_extendcode") & "")
            wojyR.Gyobu = jyRow("jy_gyobu")
            wojyR.Gumsaymd = Trim(jyRow("jy_gumymd") & "")
            wojyR.Changeymd = RTrim(jyRow("jy_changeymd") & "")
            wojyR.dpGubun = Trim(jyRow("jy_dpgubun") & "")
            wojyR.dpCode = Trim(jyRow("jy_dpcode") & "")
            wojyR.SutakKiho = Trim(jyRow("jy_sutakkiho") & "")
            If Trim(wojyR.SutakKiho) = "" Then wojyR.SutakKiho = Trim(wojyR.Yoyangno)
            wojyR.Giwang = Trim(jyRow("jy_giwang") & "")
            wojyR.Bs = Trim(jyRow("jy_bs") & "")
            wojyR.rIlto = jyRow("jy_rilto")
            wojyR.mIlto = jyRow("jy_milto")
            wojyR.lIlto = jyRow("jy_lilto")
            wojyR.dIlto = jyRow("jy_dilto")
            wojyR.bIlto = jyRow("jy_bilto")
            wojyR.ybChasu = Trim(jyRow("jy_ybchasu") & "")
            wojyR.Jy5 = Trim(jyRow("jy_etc2") & "")
            wojyR.Jy6 = Mid(Trim(jyRow("jy_etc4") & ""), 1, 1)
            wojyR.Jy7 = Mid(Trim(jyRow("jy_etc4") & ""), 2, 1)
            wojyR.Jy8 = Mid(Trim(jyRow("jy_etc4") & ""), 3, 1)
            wojyR.OrderDay = Trim(jyRow("jy_orderday") & "")
            wojyR.OrderChongto = jyRow("jy_orderchongto")
            wojyR.TewonYak = Trim(jyRow("jy_tewonyak") & "")

            '-- 2005년 10월 11일 변경청구성분 처리
            If Trim(ojrR.Weibgu) = "1" Then
                wojyR.pGu = Trim(wojyR.Gu)
                wojyR.pWecode = Trim(wojyR.Wecode)
                wojyR.pIlto = wojyR.Ilto
                wojyR.pHaesu = wojyR.Haesu
                wojyR.pChongto = wojyR.Chongto
                wojyR.pYongbup = Trim(wojyR.Yongbup)
                wojyR.pSimya = Trim(wojyR.Simya)
                wojyR.pGonghyu = Trim(wojyR.Gonghyu)
                wojyR.pStat = Trim(wojyR.Stat)
                wojyR.pGsChk = Trim(wojyR.gsChk)
                wojyR.pExtendcode = Trim(wojyR.Extendcode)
                wojyR.pChamgo = Trim(wojyR.Chamgo)
                wojyR.pGiwang = Trim(wojyR.Giwang)
                wojyR.pdpGubun = Trim(wojyR.dpGubun)
                wojyR.pdpCode = Trim(wojyR.dpCode)
                wojyR.pSend = Trim(wojyR.Send)
            End If
            wojyR.docDate = Trim(jyRow("jy_docdate") & "")
            wojyR.dcDate = Trim(jyRow("jy_dcdate") & "")
            wojyR.Etc3 = Trim(jyRow("jy_etc3") & "")
            wojyR.puDate = Trim(jyRow("jy_pudate") & "")
            wojyR.actDate = Trim(jyRow("jy_actdate") & "")

            wojyR.docUser = Trim(jyRow("jy_docuser") & "")
            wojyR.upUser = Trim(jyRow("jy_upuser") & "")
            wojyR.dcUser = Trim(jyRow("jy_dcuser") & "")
            wojyR.puUser = Trim(jyRow("jy_puuser") & "")
            wojyR.actUser = Trim(jyRow("jy_actuser") & "")

            wojyR.inCert = Trim(jyRow("jy_incert") & "")
            wojyR.docCert = Trim(jyRow("jy_doccert") & "")
            wojyR.upCert = Trim(jyRow("jy_upcert") & "")
            wojyR.dcCert = Trim(jyRow("jy_dccert") & "")
            wojyR.puCert = Trim(jyRow("jy_pucert") & "")
            wojyR.actCert = Trim(jyRow("jy_actcert") & "")

            wojyR.Etc8 = Trim(jyRow("jy_etc8") & "")
            wojyR.Etc9 = Trim(jyRow("jy_etc9") & "")
            wojyR.Etc10 = Trim(jyRow("jy_etc10") & "")
            wojyR.Etc13 = Trim(jyRow("jy_etc13") & "")
            ' Etc13 becomes 0 for any value other than "1".
            If Trim(wojyR.Etc13) <> "1" Then wojyR.Etc13 = 0
            wojyR.orderNumber = Trim(jyRow("jy_ordernumber") & "")
            wojyR.durNumber = Trim(jyRow("jy_durnumber") & "")

            ' For hCode 08, 10, 11 or 12 with Yongbup "B", BaseIlto is doubled, so a ys_ilto of 1
            ' becomes 2.
            If (Trim(wojyR.hCode) = "08" Or Trim(wojyR.hCode) = "10" Or Trim(wojyR.hCode) = "11" Or Trim(wojyR.hCode) = "12") And UCase(Trim(wojyR.Yongbup)) = "B" Then
                wojyR.BaseIlto = wojyR.BaseIlto * 2
            End If

            ' When both dpGubun and dpCode are set, the dp table's dp_yoyangkiho replaces
            ' SutakKiho. Otherwise SutakKiho keeps jy_sutakkiho, or Yoyangno when that was empty.
            If Trim(wojyR.dpGubun) <> "" And Trim(wojyR.dpCode) <> "" Then
                sSql = ""
                sSql += vbLf + "SELECT dp_yoyangkiho"
                sSql += vbLf + "FROM dp "
                sSql += vbLf + "WHERE dp_gubun = '" + SqlText(wojyR.dpGubun) + "' "
                sSql += vbLf + "  AND dp_code = '" + SqlText(wojyR.dpCode) + "' "
                Dim dpTable As DataTable
                dpTable = My_SELECT(myCon, sSql, WSREC.DBDir)
                If dpTable.Rows.Count > 0 Then
                    wojyR.SutakKiho = Trim(dpTable.Rows(0).Item("dp_yoyangkiho") & "")
                End If
                dpTable.Dispose()
            End If

            ' Kumak is Danga × Ilto × Chongto; for example, 120 × 3 × 5 = 1800. mIlto falls back
            ' to Dup when it was stored as 0, and jyEtc2 is "NO" on each line loaded here.
            wojyR.Kumak = wojyR.Danga * wojyR.Ilto * wojyR.Chongto
            wojyR.Username = Trim(jyRow("jy_username") & "")
            If wojyR.mIlto = 0 Then wojyR.mIlto = wojyR.Dup

            Uoj = Uoj + 1
            ReDim Preserve ojyR(Uoj)
            ojyR(Uoj) = wojyR
            ojyR(Uoj).jyEtc2 = "NO"
        Next
        errJkTable.Dispose()

        jyTable.Dispose()

        jyReadForDUR = True
    End Function

    ''' <summary>
    ''' Returns True and fills the three ByRef values from the newest jk row on or before Ymd,
    ''' joined to ys by code. When nothing matches it returns False and leaves them as the caller
    ''' passed them.
    ''' </summary>
    Public Function prnYsSeek(ysCode As String, Ymd As String, ByRef yCode As String,
                              ByRef Sungbun As String, ByRef Yakgu As String) As Boolean
        Dim ysTable As New DataTable
        Dim sSql As String = ""

        sSql += vbLf + "SELECT ys_yakgu, ys_sungbun, jk_ycode"
        sSql += vbLf + "FROM ys, jk "
        sSql += vbLf + "WHERE ys_code = jk_code "
        sSql += vbLf + "  AND ys_code = '" + SqlText(ysCode) + "' "
        sSql += vbLf + "  AND jk_ymd <= '" + SqlText(Ymd) + "' "
        sSql += vbLf + "ORDER BY jk_ymd DESC "
        ysTable = My_SELECT(myCon, sSql, WSREC.DBDir)
        If ysTable.Rows.Count = 0 Then
            prnYsSeek = False
        Else
            prnYsSeek = True
            yCode = Trim(ysTable.Rows(0).Item("jk_ycode") & "")
            Sungbun = Trim(ysTable.Rows(0).Item("ys_sungbun") & "")
            Yakgu = Trim(ysTable.Rows(0).Item("ys_yakgu") & "")
        End If
        ysTable = Nothing
    End Function

    ''' <summary>
    ''' With Hanbang True nothing happens. Otherwise, each jy line with jy_bcode '01' that is not
    ''' DC'd has its linked ch record looked up. The search covers only Oymd when given, otherwise
    ''' every date in jyTbl. DCOutageSetting is then called on that record with mode "DC" and the
    ''' line's Ilto, Haesu and Chongto.
    ''' </summary>
    Public Sub deletePhamacyUpdateFromDate(Hanbang As Boolean, Saup As String, Weibgu As String, Chart As String, Yuhyung As String,
                                            Jinchal As String, Oymd As String, dbName As String, jyTbl As String, chTbl As String,
                                            userID As String)
        Dim frTable As DataTable
        Dim sSql As String

        If Hanbang = True Then

        Else
            sSql = " SELECT jy_auto, jy_jrauto, jy_ilto, jy_haesu, jy_chongto FROM " + jyTbl + " "
            sSql += " WHERE jy_saup = '" + SqlText(Saup) + "' "
            sSql += " AND jy_weibgu = '" + SqlText(Weibgu) + "' "
            sSql += " AND jy_chart = '" + SqlText(Chart) + "' "
            sSql += " AND jy_yuhyung = '" + SqlText(Yuhyung) + "' "
            If UCase(Trim(WKSREC(Saup).kSetup10)) = "M" Or UCase(Trim(WKSREC(Saup).kSetup28)) = "Y" Then
                sSql += " AND jy_jinchal = '" + SqlText(Jinchal) + "' "
            End If
            If Trim(Oymd) <> "" Then
                sSql += " AND jy_ymd = '" + SqlText(Oymd) + "' "
            End If
            sSql += " AND jy_bcode = '01' "
            sSql += " AND jy_dc <> '1' "
            frTable = My_SELECT(myCon, sSql, dbName + Saup)
            If frTable.Rows.Count = 0 Then
                frTable = Nothing
                Exit Sub
            End If

            Dim jyAuto As Double
            Dim jrAuto As Double
            Dim Ilto As Double
            Dim Haesu As Integer
            Dim Chongto As Integer
            Dim clhAuto As Double

            For Each frRow As DataRow In frTable.Rows
                jrAuto = frRow.Item("jy_jrauto")
                jyAuto = frRow.Item("jy_auto")
                Ilto = frRow.Item("jy_ilto")
                Haesu = frRow.Item("jy_haesu")
                Chongto = frRow.Item("jy_chongto")

                '-- 조제건거래처 추출
                clhAuto = clsJiwon.YakGuk.GetChAutoFromJoje(chTbl, jrAuto, jyAuto, "01", Hanbang)
                ' A ch auto of 0 or less means no linked record was found, so that line is
                ' skipped.
                If clhAuto <= 0 Then Continue For

                '-- 조제건거래처 재고수정
                clsJiwon.YakGuk.DCOutageSetting(chTbl, clhAuto, "DC", Ilto, Haesu, Chongto, 0, 0, 0)
            Next
            frTable = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Writes one chRecord into chTbl with MySQL REPLACE, which removes any row with the same
    ''' primary or unique key before inserting. ch_auto is sent as NULL and ch_indate is the server
    ''' time as yyyyMMddHHmmss text. The ac and op dates, users and certs are empty and their signs
    ''' NULL. Numeric fields are spliced unquoted, so they must render as plain numbers.
    ''' </summary>
    Public Sub chTableInsert(chR As chRecord, chTbl As String)
        Dim sSql As String = " REPLACE INTO " + chTbl + ""

        sSql += " ( ch_auto, ch_gdauto, ch_jrauto, ch_jyauto, ch_saup, ch_weibgu, ch_chart, ch_yuhyung, ch_jinchal, ch_ymd, ch_gubun, ch_sebugubun, ch_jupymd, ch_dup1, ch_dup, ch_yscode, ch_chk, ch_myung, "
        sSql += " ch_ilto, ch_chongto, ch_haesu, ch_gumymd, ch_subcode, ch_submyung, ch_sutakchk, ch_jungsang, ch_values, ch_mcodegubun, ch_savechk, ch_yongbup, ch_chamgo, ch_username, ch_dc, ch_orderday, "
        sSql += " ch_orderchongto, ch_oilto, ch_ohaesu, ch_ochongto, ch_oyongbup, ch_osutak, ch_progress, ch_progressrtf, ch_indate, ch_acdate, ch_opdate, ch_acuser, ch_opuser, ch_acsign, ch_opsign, "
        sSql += " ch_accert, ch_opcert, ch_etc1, ch_etc2, ch_etc3, ch_etc4, ch_etc5, ch_etc6, ch_etc7, ch_etc8, ch_etc9, ch_etc10, ch_ordernumber, ch_durnumber, ch_psymedi, ch_dursend, ch_etc11, ch_etc12, "
        sSql += " ch_etc13, ch_etc14, ch_etc15, ch_addorder, ch_hcode, ch_outage, ch_joje ) "
        sSql += " VALUES ( "
        sSql += " NULL, " & chR.gdAuto & ", " & chR.jrAuto & ", " & chR.jyAuto & ", '" & SqlText(chR.Saup) & "', '" & SqlText(chR.Weibgu) & "', '" & SqlText(chR.Chart) & "', '" & SqlText(chR.Yuhyung) & "', '" & SqlText(chR.Jinchal) & "', '" & SqlText(chR.Ymd) & "', '" & SqlText(chR.Gubun) & "', "
        sSql += " '" & SqlText(chR.SebuGubun) & "', '" & SqlText(chR.JupYmd) & "', " & chR.Dup1 & ", " & chR.Dup & ", '" & SqlText(chR.ysCode) & "', '" & SqlText(chR.Chk) & "', '" & SqlText(chR.Myung) & "', " & chR.Ilto & ", " & chR.Chongto & ", " & chR.Haesu & ", '" & SqlText(chR.Gumymd) & "',  "
        sSql += " '" & SqlText(chR.subCode) & "', '" & SqlText(chR.subMyung) & "', '" & SqlText(chR.sutakChk) & "', '" & SqlText(chR.Jungsang) & "', '" & SqlText(chR.Values) & "', '" & SqlText(chR.mCodeGubun) & "', '" & SqlText(chR.SaveChk) & "', '" & SqlText(chR.Yongbup) & "', '" & SqlText(chR.Chamgo) & "', "
        sSql += " '" & SqlText(chR.Username) & "', '" & SqlText(chR.DC) & "', '" & SqlText(chR.orderDay) & "', " & chR.orderChongto & ", " & chR.oIlto & ", " & chR.oHaesu & ", " & chR.oChongto & ", '" & SqlText(chR.oYongbup) & "', '" & SqlText(chR.oSutak) & "', "
        sSql += " '" & SqlText(chR.Progress) & "', '" & SqlText(chR.ProgressRtf) & "', DATE_FORMAT(now(),'%Y%m%d%H%i%s'), '', '', '', '', NULL, NULL, '', '', '" & SqlText(chR.Etc1) & "', '" & SqlText(chR.Etc2) & "', '" & SqlText(chR.Etc3) & "', '" & SqlText(chR.Etc4) & "', "
        sSql += " '" & SqlText(chR.Etc5) & "', '" & SqlText(chR.Etc6) & "', '" & SqlText(chR.Etc7) & "', '" & SqlText(chR.Etc8) & "', '" & SqlText(chR.Etc9) & "', '" & SqlText(chR.Etc10) & "', '" & SqlText(chR.orderNumber) & "', '" & SqlText(chR.durNumber) & "', '" & SqlText(chR.psyMedi) & "', '" & SqlText(chR.durSend) & "', "
        sSql += " '" & SqlText(chR.Etc11) & "', '" & SqlText(chR.Etc12) & "', '" & SqlText(chR.Etc13) & "', '" & SqlText(chR.Etc14) & "', '" & SqlText(chR.Etc15) & "', '" & SqlText(chR.addOrder) & "', '" & SqlText(chR.hCode) & "', '" & chR.Outage & "', '" & SqlText(chR.Joje) & "' ) "
        My_EXECUTE(myCon, sSql, WSREC.DBDir)
    End Sub

    ''' <summary>
    ''' Returns True when at least one jy line in jyTable for this visit is not DC'd and has
    ''' jy_etc18 "1". With inMonth True the date filter is dropped and every date in the table is
    ''' searched.
    ''' </summary>
    Public Function nimsEndExist(DataBase As String, jyTable As String, Saup As String, Weibgu As String, Chart As String, Yuhyung As String,
                                 Jinchal As String, Ymd As String, Optional inMonth As Boolean = False) As Boolean
        '-- Saup, Weibgu, Chart, Yuhyung, Jincahal, Ymd
        '-- return
        '   1. nimsEndExist: True
        '   2. nimsEndExist: false
        Dim endTable As DataTable
        Dim sSql As String

        sSql = " SELECT jy_etc18 FROM " + jyTable + " "
        sSql += " WHERE jy_saup = '" + SqlText(Saup) + "' "
        sSql += " AND jy_weibgu = '" + SqlText(Weibgu) + "' "
        sSql += " AND jy_chart = '" + SqlText(Chart) + "' "
        sSql += " AND jy_yuhyung = '" + SqlText(Yuhyung) + "' "
        If UCase(Trim(WKSREC(Saup).kSetup10)) = "M" Or UCase(Trim(WKSREC(Saup).kSetup28)) = "Y" Then
            sSql += " AND jy_jinchal = '" + SqlText(Jinchal) + "' "
        End If
        If inMonth = False Then
            sSql += " AND jy_ymd = '" + SqlText(Ymd) + "' "
        End If
        sSql += " AND jy_etc18 = '1' "
        sSql += " AND jy_dc <> '1' "
        endTable = My_SELECT(myCon, sSql, DataBase)
        If endTable.Rows.Count = 0 Then
            nimsEndExist = False
        Else
            nimsEndExist = True
        End If
        endTable.Dispose()
    End Function

End Module
