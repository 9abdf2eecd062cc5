' Builds dictionaries of single-character visit-type codes and their display labels, chosen by
' herbal flag, inpatient/outpatient code and visit date, and checks against month-partitioned
' jr/jy tables whether an inpatient visit already has a consultation or consultation-fee entry. It
' also gates an optional pre-check run through a late-bound DLL, which depends on setup flags and
' on the member table. Pre-check result strings are pushed into the disease and prescription
' forms. A cert table row is mapped into a certTableRecord. The shared state is WSREC and WKSREC
' setup values plus the myCon connection, which every query uses with a database directory
' argument.
Option Strict Off
Option Explicit On

Imports System.Text
Imports MySql.Data.MySqlClient
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports ComPublic
Imports ComPublic.RefOrder.Models
Imports pelnodexModCommon
Imports pelnodexCalculateStructure.clsCalculateStructure
Imports pelnodexVarSetup.clsVarSetup

Partial Module modDataSeek

    '진료구분 리턴
    Friend Function GetDic_Chojae(ByVal Hanbang As Boolean, ByVal Ymd As String, ByVal Weibgu As String,
                                  Optional ByVal Chart As String = "", Optional ByVal It5 As String = "", Optional ByVal It6 As String = "") As Dictionary(Of String, String)

        ' A new dictionary is built on every call. Each value is the key, a space and a label, so
        ' display text begins with its code. Each branch adds distinct keys, so Dictionary.Add
        ' never meets a duplicate, and every path returns a non-empty list.
        Dim dic As New Dictionary(Of String, String)

        ' For herbal, only inpatient (Weibgu "1") varies by date. The herbal outpatient list is
        ' fixed at twelve entries with no key 9.
        If Hanbang Then
            If Trim(Weibgu) = "1" Then
                ' Dates are compared as trimmed strings, which orders correctly only for yyyyMMdd.
                ' For example, "20240315" >= "20240101" is true. An empty Ymd sorts below every
                ' threshold and falls to the oldest list.
                If Trim(Ymd) >= "20240101" Then
                    dic.Add(Key:="1", Value:="1 일반실")
                    dic.Add(Key:="2", Value:="2 일반실(야간)")
                    dic.Add(Key:="3", Value:="3 ICU")
                    dic.Add(Key:="4", Value:="4 ICU(야간)")
                    dic.Add(Key:="7", Value:="7 외박")
                    dic.Add(Key:="8", Value:="8 무료입원")
                    dic.Add(Key:="9", Value:="9 협의진찰")
                    dic.Add(Key:="A", Value:="A 낮 병 동")
                    dic.Add(Key:="D", Value:="D ICU(소아)")
                    ' Key E is nested behind a second threshold. For 20240731 the list has nine
                    ' entries, and for 20240801 it has ten.
                    If Trim(Ymd) >= "20240801" Then
                        dic.Add(Key:="E", Value:="E 임종실")
                    End If
                Else
                    dic.Add(Key:="1", Value:="1 일반평시")
                    dic.Add(Key:="2", Value:="2 일반야간")
                    dic.Add(Key:="3", Value:="3 ICU 평시")
                    dic.Add(Key:="4", Value:="4 ICU 야간")
                    dic.Add(Key:="7", Value:="7 외박")
                    dic.Add(Key:="8", Value:="8 무료입원")
                    dic.Add(Key:="9", Value:="9 협의진찰")
                    dic.Add(Key:="A", Value:="A 낮 병 동")
                End If
            Else
                dic.Add(Key:="1", Value:="1 초진")
                dic.Add(Key:="2", Value:="2 재진")
                dic.Add(Key:="3", Value:="3 심야초진")
                dic.Add(Key:="4", Value:="4 심야재진")
                dic.Add(Key:="5", Value:="5 가산초진")
                dic.Add(Key:="6", Value:="6 가산재진")
                dic.Add(Key:="7", Value:="7 무료진찰")
                dic.Add(Key:="8", Value:="8 기타")
                dic.Add(Key:="A", Value:="A 재진(가족)")
                dic.Add(Key:="B", Value:="B 가정간호")
                dic.Add(Key:="C", Value:="C 가정(심야)")
                dic.Add(Key:="D", Value:="D 원외(시설)")
            End If
        Else
            If Trim(Weibgu) = "1" Then
                ' Tested before any date-only branch, so it wins when all parts hold: Ymd >=
                ' 20150715, Setup238 "Y", non-blank Chart, It5 "1", and It6 "1" when Setup104
                ' isn't "Y" or "9" when it is. Weibgu is checked again here untrimmed, so " 1"
                ' passes the outer test but not this one. Example: Ymd 20240301, Setup238 Y,
                ' Setup104 N, It5 1, It6 1 gives this ten-entry list, not the 2024 list.
                If Trim(Ymd) >= "20150715" And Weibgu = "1" And UCase(WSREC.Setup238) = "Y" And Trim(Chart) <> "" And Trim(It5) = "1" And ((UCase(WSREC.Setup104) <> "Y" And Trim(It6) = "1") Or (UCase(WSREC.Setup104) = "Y" And Trim(It6) = "9")) Then
                    dic.Add(Key:="1", Value:="1 일반실")
                    dic.Add(Key:="2", Value:="2 일반실")
                    dic.Add(Key:="3", Value:="3 임종실")
                    dic.Add(Key:="4", Value:="4 임종실")
                    dic.Add(Key:="5", Value:="5 격리실")
                    dic.Add(Key:="6", Value:="6 격리실")
                    dic.Add(Key:="7", Value:="7 외박")
                    dic.Add(Key:="8", Value:="8 무료입원")
                    dic.Add(Key:="9", Value:="9 협의진찰")
                    dic.Add(Key:="A", Value:="A 낮 병 동")
                ElseIf Trim(Ymd) >= "20240101" Then
                    dic.Add(Key:="1", Value:="1 일반실")
                    dic.Add(Key:="2", Value:="2 일반실(야간)")
                    dic.Add(Key:="3", Value:="3 ICU")
                    dic.Add(Key:="4", Value:="4 ICU(야간)")
                    dic.Add(Key:="5", Value:="5 격리(일반)")
                    dic.Add(Key:="6", Value:="6 격리(음압)")
                    dic.Add(Key:="7", Value:="7 외박")
                    dic.Add(Key:="8", Value:="8 무료입원")
                    dic.Add(Key:="9", Value:="9 협의진찰")
                    dic.Add(Key:="A", Value:="A 낮 병 동")
                    dic.Add(Key:="B", Value:="B 무료입원(입원료만)")
                    dic.Add(Key:="C", Value:="C ICU(신생아)")
                    dic.Add(Key:="D", Value:="D ICU(소아)")
                    If Trim(Ymd) >= "20240801" Then
                        dic.Add(Key:="E", Value:="E 임종실")
                    End If
                ElseIf Trim(Ymd) >= "20140901" Then
                    dic.Add(Key:="1", Value:="1 일반평시")
                    dic.Add(Key:="2", Value:="2 일반야간")
                    dic.Add(Key:="3", Value:="3 ICU 평시")
                    dic.Add(Key:="4", Value:="4 ICU 야간")
                    dic.Add(Key:="5", Value:="5 격리(일반)")
                    dic.Add(Key:="6", Value:="6 격리(음압)")
                    dic.Add(Key:="7", Value:="7 외박")
                    dic.Add(Key:="8", Value:="8 무료입원")
                    dic.Add(Key:="9", Value:="9 협의진찰")
                    dic.Add(Key:="A", Value:="A 낮 병 동")
                    dic.Add(Key:="B", Value:="B 무료입원(입원료만)")
                Else
                    dic.Add(Key:="1", Value:="1 일반평시")
                    dic.Add(Key:="2", Value:="2 일반야간")
                    dic.Add(Key:="3", Value:="3 ICU 평시")
                    dic.Add(Key:="4", Value:="4 ICU 야간")
                    dic.Add(Key:="5", Value:="5 격리평시")
                    dic.Add(Key:="6", Value:="6 격리야간")
                    dic.Add(Key:="7", Value:="7 외박")
                    dic.Add(Key:="8", Value:="8 무료입원")
                    dic.Add(Key:="9", Value:="9 협의진찰")
                    dic.Add(Key:="A", Value:="A 낮 병 동")
                End If
            Else
                If Trim(Ymd) >= "20120401" Then
                    dic.Add(Key:="1", Value:="1 초진")
                    dic.Add(Key:="2", Value:="2 재진")
                    dic.Add(Key:="3", Value:="3 심야초진")
                    dic.Add(Key:="4", Value:="4 심야재진")
                    dic.Add(Key:="5", Value:="5 가산초진")
                    dic.Add(Key:="6", Value:="6 가산재진")
                    dic.Add(Key:="7", Value:="7 무료진찰")
                    dic.Add(Key:="8", Value:="8 기타")
                    dic.Add(Key:="9", Value:="9 재진(물리)")
                    dic.Add(Key:="A", Value:="A 재진(가족)")
                    dic.Add(Key:="B", Value:="B 가정간호")
                    dic.Add(Key:="C", Value:="C 가정(심야)")
                    dic.Add(Key:="D", Value:="D 원외(시설)")
                    dic.Add(Key:="E", Value:="E 검진-비청구")
                    dic.Add(Key:="F", Value:="F 만성질환관리제")
                    dic.Add(Key:="G", Value:="G 심야-만성질환관리제")
                ElseIf Trim(Ymd) >= "20101001" Then
                    dic.Add(Key:="1", Value:="1 초진")
                    dic.Add(Key:="2", Value:="2 재진")
                    dic.Add(Key:="3", Value:="3 심야초진")
                    dic.Add(Key:="4", Value:="4 심야재진")
                    dic.Add(Key:="5", Value:="5 가산초진")
                    dic.Add(Key:="6", Value:="6 가산재진")
                    dic.Add(Key:="7", Value:="7 무료진찰")
                    dic.Add(Key:="8", Value:="8 기타")
                    dic.Add(Key:="9", Value:="9 재진(물리)")
                    dic.Add(Key:="A", Value:="A 재진(가족)")
                    dic.Add(Key:="B", Value:="B 가정간호")
                    dic.Add(Key:="C", Value:="C 가정(심야)")
                    dic.Add(Key:="D", Value:="D 원외(시설)")
                    dic.Add(Key:="E", Value:="E 검진초진-영유아")
                    dic.Add(Key:="F", Value:="F 검진재진-영유아")
                    dic.Add(Key:="G", Value:="G 검진재진-만성질환")
                    dic.Add(Key:="H", Value:="H 일반검진-청구")
                    dic.Add(Key:="I", Value:="I 일반검진-비청구")
                Else
                    ' Before 20101001, the list stops at D with thirteen entries.
                    dic.Add(Key:="1", Value:="1 초진")
                    dic.Add(Key:="2", Value:="2 재진")
                    dic.Add(Key:="3", Value:="3 심야초진")
                    dic.Add(Key:="4", Value:="4 심야재진")
                    dic.Add(Key:="5", Value:="5 가산초진")
                    dic.Add(Key:="6", Value:="6 가산재진")
                    dic.Add(Key:="7", Value:="7 무료진찰")
                    dic.Add(Key:="8", Value:="8 기타")
                    dic.Add(Key:="9", Value:="9 재진(물리)")
                    dic.Add(Key:="A", Value:="A 재진(가족)")
                    dic.Add(Key:="B", Value:="B 가정간호")
                    dic.Add(Key:="C", Value:="C 가정(심야)")
                    dic.Add(Key:="D", Value:="D 원외(시설)")
                End If
            End If
        End If

        Return dic
    End Function

    '진찰료체크
    Public Function ConsultJinchalCheck(Optional ByVal Ymd As String = "",
                               Optional ByVal Saup As String = "",
                               Optional ByVal Chart As String = "",
                               Optional ByVal Yuhyung As String = "",
                               Optional ByVal Weibgu As String = "",
                               Optional ByVal Jinchal As String = "",
                               Optional ByVal JaboYn As String = "",
                               Optional ByVal Hanbang As Boolean = False) As Boolean

        ' Returns True without querying unless Chart is non-empty, Weibgu is exactly "1" and
        ' JaboYn is exactly "4". Comparisons here are untrimmed.
        If Chart = "" OrElse Not Weibgu = "1" OrElse Not JaboYn = "4" Then Return True

        '해당월 자료생성여부 Check

        Dim jr_Tab As String = String.Format("jr{0}", Left(Ymd, 6))
        ' Monthly tables are named from the first six characters of Ymd. For example, Ymd
        ' "20240315" gives jr202403 and jy202403.
        Dim jy_Tab As String = String.Format("jy{0}", Left(Ymd, 6))
        ' The directory plus Saup serves as the database name for both the existence checks and
        ' the queries below.
        Dim jrDir As String = (If(Hanbang, WSREC.MisDir, WSREC.JinryoDir)) + Saup

        ' If either monthly table is missing, the method returns True, so no query ever runs
        ' against a table that doesn't exist.
        If TableManagement.Instance.Exists(jrDir, jr_Tab) = False Then Return True
        If TableManagement.Instance.Exists(jrDir, jy_Tab) = False Then Return True

        '협의진찰 여부 CHECK


        Dim strSql As String = String.Format(" SELECT 1 FROM {0}
                 WHERE jr_chart = '{1}'
                   AND jr_yuhyung = '{2}'
                   AND jr_jinchal = '{3}'
                   AND jr_weibgu = '1' 
                   AND jr_dc <> '1' 
                   AND jr_chojae = '9' ", jr_Tab, EscapeSqlValue(Chart), EscapeSqlValue(Yuhyung), EscapeSqlValue(Jinchal))

        ' Looks for a non-cancelled (jr_dc <> '1') inpatient row for the same chart, yuhyung and
        ' jinchal with jr_chojae '9'. This is the key GetDic_Chojae labels 협의진찰 in its inpatient
        ' lists. Any such row makes the result True.
        Dim rs As MySqlDataReader = MyReader(myCon, strSql, jrDir)
        ' The reader is closed and disposed on both paths before rs is reassigned to the second
        ' query.
        If rs.HasRows Then
            rs.Close()
            rs.Dispose()
            Return True
        End If
        rs.Close()
        rs.Dispose()

        '진찰료 CHECK
        Dim ycode As String

        ' Picks the code looked up in the jk or hjk table: "M" with Saup kSetup4 "Y" gives
        ' 11800/AH800, "M" otherwise gives 11700/AH700, and any other Local gives 11900/AH900. The
        ' herbal value comes first in each pair.
        If UCase(WSREC.Local) = "M" Then
            If UCase(Trim(WKSREC(Saup).kSetup4)) = "Y" Then
                ycode = If(Hanbang, "11800", "AH800")
            Else
                ycode = If(Hanbang, "11700", "AH700")
            End If
        Else
            ycode = If(Hanbang, "11900", "AH900")
        End If
        ' The subquery collects every jk_code mapped to ycode whose jk_ymd is on or before the
        ' first day of the visit month. For Ymd 20240315 that bound is '20240301', so mappings
        ' dated later in that month are ignored. Hanbang switches the table between hjk and jk in
        ' the DBDir database.
        strSql = String.Format(" SELECT 1 FROM {0}
                 WHERE jy_chart = '{1}'
                 AND jy_yuhyung = '{2}'
                 AND jy_jinchal = '{3}'
                 AND jy_weibgu = '1' 
                 AND jy_dc <> '1' 
                 AND jy_yscode IN (SELECT jk_code FROM {4}.{5} WHERE jk_ycode = '{6}' AND jk_ymd <= '{7}' GROUP BY jk_code)", jy_Tab, EscapeSqlValue(Chart), EscapeSqlValue(Yuhyung), EscapeSqlValue(Jinchal), WSREC.DBDir, If(Hanbang, "hjk", "jk"), ycode, Left(Ymd, 6) + "01")

        rs = MyReader(myCon, strSql, jrDir)
        If rs.HasRows Then rs.Close() : rs.Dispose() : Return True
        rs.Close()
        rs.Dispose()
        ' False only when both monthly tables exist and neither a key 9 row nor a matching
        ' non-cancelled fee row was found.
        Return False
    End Function

    ''' <summary>
    ''' For non-herbal calls, Gubun "03" and "05" are dropped. Every other call, and every herbal
    ''' call, is passed unchanged to clsJiwon.GdChkUpdate.
    ''' </summary>
    Public Sub GdChkUpdate(ByVal Gubun As String, ByVal Saup As String, ByVal Chart As String, ByVal weibgu As String, ByVal Yuhyung As String, ByVal jinchal As String, ByVal Ymd As String, Optional ByVal hanbang As Boolean = False, Optional ByVal labCheck As Boolean = False)
        If hanbang = False Then
            If Gubun = "03" Or Gubun = "05" Then
                Exit Sub
            End If
        End If
        clsJiwon.GdChkUpdate(Gubun, Saup, Chart, weibgu, Yuhyung, jinchal, Ymd, hanbang, labCheck)
    End Sub

    ''' <summary>
    ''' True only if a member row matches the escaped user id and has both user_etc1 and user_etc2
    ''' non-empty. In SQL, a NULL in either column also fails the &lt;&gt; '' test.
    ''' </summary>
    Private Function userSmartCheck(tUser As String) As Boolean
        Dim dt As New DataTable
        Dim strSql As String = ""
        strSql += vbLf + "SELECT * FROM member "
        strSql += vbLf + "WHERE user_id = '" + EscapeSqlValue(tUser) + "' "
        strSql += vbLf + "  AND user_etc1 <> '' "
        strSql += vbLf + "  AND user_etc2 <> '' "

        dt = My_SELECT(myCon, strSql, WSREC.DBDir)
        If dt.Rows.Count = 0 Then
            Return False
        End If
        Return True
    End Function


    Function BeforeCheck(ByVal tusrR As userRecord, ByVal preCheckMessage As String, ByVal pHandle As Integer, ByVal jrR As jrRecord, ByVal itR As ittRecord, Optional ByVal inSaved As Boolean = False) As Boolean
        ' When inSaved is True and preCheckMethod isn't "Y", returns False before the site setting
        ' is read.
        If UCase(WSREC.preCheckMethod) <> "Y" And inSaved = True Then Return False

        ' A site value other than "1" or "2" leaves the Select without a Return, so the function
        ' yields Boolean's default, False.
        Select Case WSREC.preCheckSite
            Case "1"
                If userSmartCheck(tusrR.ID) = False Then Return False

                ' DllReflection returns Object. With Option Strict Off, the method call is
                ' late-bound and its name and arguments are resolved only at run time. The visit
                ' date jrR.Ymd is passed in two adjacent positions.
                Dim clsSmartCheck As Object = DllReflection("pelnodexPreCheck.dll", "clsSmartCheck")
                Return clsSmartCheck.smartCheckFromJinryo(tusrR, pHandle, preCheckMessage, _
                                                                   jrR.Saup, jrR.Weibgu, jrR.Chart, jrR.Yuhyung, jrR.Jinchal, itR.Ibymd, jrR.Ymd, jrR.Ymd _
                                                                   )
            ' Site "2" skips the member check that site "1" requires.
            Case "2"
                Dim clsPreCheck As Object = DllReflection("pelnodexPreCheck.dll", "clsPreCheck")
                Return clsPreCheck.preCheckFromJinryo(pHandle, preCheckMessage)
        End Select

    End Function

    Function preCheckDiseaseAdd(ByVal frmSkCodes As ComPublic.frmSkCodes, ByVal diseaseStr As String) As Boolean
        ' The input is pipe-delimited and only the second field is used. Dots are stripped, so a
        ' field like "A09.9" becomes "A099".
        Dim diseaseList() As String = Split(diseaseStr, "|")
        ' Fewer than two fields, or a blank code, returns False without touching the form.
        If diseaseList.Count < 2 Then Return False

        Dim preDiseaseCode As String = Replace(diseaseList(1), ".", "")
        If Trim(preDiseaseCode) = "" Then Return False

        frmSkCodes.CBSK(preDiseaseCode, -1, False, False, False, "", "") '사용질병코드

        Return True
    End Function

    Function preCheckCodeAdd(ByVal frmPrescriptions As ComPublic.frmPrescriptions, ByVal codeStr As String) As Boolean
        ' Same parsing as preCheckDiseaseAdd, but the code goes to the prescription grid through
        ' SprInput with row -1 and orderChk "Y".
        Dim codeList() As String = Split(codeStr, "|")
        If codeList.Count < 2 Then Return False

        Dim preCode As String = Replace(codeList(1), ".", "")
        If Trim(preCode) = "" Then Return False

        frmPrescriptions.SprInput(New ComPublic.Prescription.Models.SprInputDto() With {.ysCode = preCode, .row = -1, .orderChk = "Y"})

        Return True
    End Function

    Function ecReadFromRs(ByVal dR As DataRow) As certTableRecord
        Dim record As New certTableRecord

        record.Auto = dR("ec_auto")
        ' The & "" turns DBNull into an empty string before CStr and Trim, so null text columns
        ' become "". ec_auto and ec_eauto are assigned as stored, without this conversion.
        record.DateC = Trim(CStr(dR("ec_date") & ""))
        record.Saup = Trim(CStr(dR("ec_saup") & ""))
        record.Weibgu = Trim(CStr(dR("ec_weibgu") & ""))
        record.Index = Trim(CStr(dR("ec_index") & ""))
        record.Code = Trim(CStr(dR("ec_code") & ""))
        record.Ymd = Trim(CStr(dR("ec_ymd") & ""))
        record.Chart = Trim(CStr(dR("ec_chart") & ""))
        record.Jinchal = Trim(CStr(dR("ec_jinchal") & ""))
        record.Check = Trim(CStr(dR("ec_check") & ""))
        record.eAuto = dR("ec_eauto")
        record.Suname = Trim(CStr(dR("ec_suname") & ""))
        record.Sex = Trim(CStr(dR("ec_sex") & ""))
        record.Age = Trim(CStr(dR("ec_age") & ""))
        record.bsCode = Trim(CStr(dR("ec_bscode") & ""))
        record.Program = Trim(CStr(dR("ec_program") & ""))
        record.User = Trim(CStr(dR("ec_user") & ""))
        record.Computer = Trim(CStr(dR("ec_computer") & ""))
        record.userName = Trim(CStr(dR("ec_username") & ""))
        record.Type = Trim(CStr(dR("ec_type") & ""))
        record.Status = Trim(CStr(dR("ec_status") & ""))
        record.Cert = Trim(CStr(dR("ec_cert") & ""))
        ' ec_decryption is read as bytes and decoded as UTF-8 only when not null. Otherwise
        ' Decryption keeps its initial value.
        If dR.IsNull("ec_decryption") = False Then
            record.Decryption = Encoding.UTF8.GetString(dR("ec_decryption"))
        End If
        record.Encryption = Trim(CStr(dR("ec_encryption") & ""))
        record.ecUser = Trim(CStr(dR("ec_ecuser") & ""))
        record.ecDate = Trim(CStr(dR("ec_ecdate") & ""))
        record.Dc = Trim(CStr(dR("ec_dc") & ""))
        record.dcUser = Trim(CStr(dR("ec_dcuser") & ""))
        record.dcDate = Trim(CStr(dR("ec_dcdate") & ""))
        record.dcCert = Trim(CStr(dR("ec_dccert") & ""))
        record.Etc1 = Trim(CStr(dR("ec_etc1") & ""))
        record.Etc2 = Trim(CStr(dR("ec_etc2") & ""))
        record.Etc3 = Trim(CStr(dR("ec_etc3") & ""))
        record.Etc4 = Trim(CStr(dR("ec_etc4") & ""))
        record.Etc5 = Trim(CStr(dR("ec_etc5") & ""))

        ' The name lookups run after all columns are copied, because certCodeNameSeek needs both
        ' Index and Code already set.
        record.indexName = certIndexNameSeek(record.Index)
        record.codeName = certCodeNameSeek(record.Index, record.Code, "")
        record.typeName = certTypeNameSeek(record.Type)

        Return record
    End Function
End Module
