' Reads a patient's stored eligibility reply for one visit from the nmessage2 table into a
' careSupplyRecord, then decides whether the visit may go ahead. Message2Read builds the SQL with
' SqlEsc, queries through My_SELECT, copies the first matching row into the record passed ByRef,
' and then applies departure and special-code rules that depend on the facility setup flag
' kSetup10, the visit type and the visit date. A False result comes with nGubun set to "A" when no
' reply row exists, or "B" when a row exists but a rule rejects the visit after a message box.
Imports pelnodexModCommon.modCommon
Imports pelnodexCalculateStructure.clsCalculateStructure


Partial Module modDataSeek

    ''' <summary>
    ''' Doubles backslashes and single quotes so the value can sit inside a quoted SQL literal; for
    ''' example O'K\m becomes O''K\\m.
    ''' </summary>
    Private Function SqlEsc(ByVal value As String) As String
        Return Replace(Replace(value, "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' Returns True only when a reply row exists and no rule rejects the visit; careR is filled
    ''' before the rule checks, so it may be partly filled even when the result is False, while
    ''' nGubun is left unchanged on success.
    ''' </summary>
    Public Function Message2Read(ByRef careR As careSupplyRecord, ByVal Saup As String, ByVal Weibgu As String, ByVal Chart As String,
                             ByVal wjSuname As String, ByVal Yuhyung As String, ByVal Jinchal As String, ByVal Ymd As String,
                             ByVal Jumin As String, ByVal Jongbl As String, ByVal Suname As String, ByRef nGubun As String) As Boolean

        Dim strSQL As String = " SELECT * FROM nmessage2 "
        strSQL = strSQL + " WHERE msg2_ymd = '" & SqlEsc(Ymd) & "' "
        ' The value returned by Encryptsql is inserted without surrounding quotes, unlike the
        ' other criteria.
        strSQL = strSQL + " AND msg2_jumin = " & Encryptsql(Jumin) & " "
        strSQL = strSQL + " AND msg2_saup = '" & SqlEsc(Saup) & "' "
        strSQL = strSQL + " AND msg2_suname = '" & SqlEsc(Suname) & "' "

        ' When kSetup10 is "M", the first query also matches msg2_jinchal; if that finds nothing,
        ' the query is retried without it.
        If UCase(Trim(WKSREC(Saup).kSetup10)) = "M" Then
            strSQL = strSQL + " AND msg2_jinchal = '" & SqlEsc(Jinchal) & "' "
        End If

        Dim m2Dt As DataTable
        Dim m2Dr As DataRow

        m2Dt = My_SELECT(myCon, strSQL, WSREC.DBDir)

        If m2Dt.Rows.Count = 0 Then
            If UCase(Trim(WKSREC(Saup).kSetup10)) = "M" Then
                m2Dt = Nothing

                strSQL = " SELECT * FROM nmessage2 "
                strSQL = strSQL + " WHERE msg2_ymd = '" & SqlEsc(Ymd) & "' "
                strSQL = strSQL + " AND msg2_jumin = " & Encryptsql(Jumin) & " "
                strSQL = strSQL + " AND msg2_saup = '" & SqlEsc(Saup) & "' "
                strSQL = strSQL + " AND msg2_suname = '" & SqlEsc(Suname) & "' "

                m2Dt = My_SELECT(myCon, strSQL, WSREC.DBDir)
            End If

            ' Reached after either the single query or the retry; no row at all means there is no
            ' reply to use, reported as "A".
            If m2Dt.Rows.Count = 0 Then
                m2Dt = Nothing
                nGubun = "A"
                Message2Read = False
                Exit Function
            End If
        End If

        Dim strSpcd As String
        Dim strDprt As String
        Dim strEtc7 As String
        Dim strEtc14 As String

        Dim yYkiho4 As String

        ' The facility's own number, compared later against the reply's msg2_ykiho1 and
        ' msg2_ykiho2.
        yYkiho4 = WKSREC(Saup).Yoyangno

        ' Only the first row is used, even if several match.
        m2Dr = m2Dt.Rows(0)

        careR.Saup = Saup
        careR.Weibgu = Weibgu
        careR.Chart = Chart
        careR.Yuhyung = Yuhyung
        careR.Jinchal = Jinchal
        careR.Ymd = Ymd
        careR.Jumin = Jumin
        ' Suname comes from the row, while the other identifying fields come from the parameters.
        careR.Suname = Trim(m2Dr("msg2_suname") & "")
        careR.Jongbl = Trim(Jongbl)

        careR.m2Resymd = Trim(m2Dr("msg2_resymd") & "")
        careR.m2Specialcode = Trim(m2Dr("msg2_specialcode") & "")
        ' These numeric columns go through CDbl without the & "" guard used for text, so a null
        ' value raises an exception instead of becoming empty.
        careR.m2dmdRest = CDbl(m2Dr("msg2_dmdrest"))
        careR.m2yKiho1 = Trim(m2Dr("msg2_ykiho1") & "")
        careR.m2yKiho2 = Trim(m2Dr("msg2_ykiho2") & "")
        careR.m2yKiho3 = Trim(m2Dr("msg2_ykiho3") & "")
        careR.m2yKiho4 = Trim(m2Dr("msg2_ykiho4") & "")
        careR.m2yMyung1 = Trim(m2Dr("msg2_ymyung1") & "")
        careR.m2yMyung2 = Trim(m2Dr("msg2_ymyung2") & "")
        careR.m2yMyung3 = Trim(m2Dr("msg2_ymyung3") & "")
        careR.m2yMyung4 = Trim(m2Dr("msg2_ymyung4") & "")
        careR.m2requestYn = Trim(m2Dr("msg2_requestyn") & "")
        careR.m2pregYn = Trim(m2Dr("msg2_pregyn") & "")
        careR.m2pregRest = CDbl(m2Dr("msg2_pregrest"))
        strDprt = Trim(m2Dr("msg2_dprtyn") & "")

        careR.bonGubun = bonGubunSeek(careR.m2Specialcode)

        careR.Specialcode = careR.m2Specialcode
        careR.requestYn = careR.m2requestYn
        careR.Etc1 = Trim(m2Dr("msg2_etc3") & "")
        careR.Etc2 = Trim(m2Dr("msg2_etc4") & "")
        ' Codes are compared as text: "05" is kept, while "11" or "" become "00" and also clear
        ' Etc2.
        If Not (Trim(careR.Etc1) >= "01" And Trim(careR.Etc1) <= "10") Then
            careR.Etc1 = "00"
            careR.Etc2 = ""
        End If
        ' Etc3 and Etc4 copy the values after that normalisation.
        careR.Etc3 = careR.Etc1
        careR.Etc4 = careR.Etc2
        careR.Etc5 = Trim(m2Dr("msg2_etc5") & "")
        careR.Baby = Trim(m2Dr("msg2_baby") & "")
        careR.motherJumin = Trim(m2Dr("msg2_motherjumin") & "")
        careR.Etc6 = Trim(m2Dr("msg2_etc6") & "")
        careR.Etc7 = Trim(m2Dr("msg2_etc11") & "")
        careR.Etc8 = Trim(m2Dr("msg2_etc12") & "")
        strEtc7 = Trim(m2Dr("msg2_etc17") & "") ' 선택의료기관진료의뢰번호
        strEtc14 = Trim(m2Dr("msg2_etc28") & "") ' 의료급여환자업무구분
        ' With setup "M" and special code M015 or M016, Etc5 is forced to "Y", and that relaxes
        ' several of the rejections below.
        If UCase(WKSREC(Saup).kSetup10) = "M" And _
            (UCase(careR.Specialcode) = "M015" Or UCase(careR.Specialcode) = "M016") Then
            careR.Etc5 = "Y"
        End If

        ' Keeps strEtc7 only when its numeric value is 1 to 5; for example "7" or "" becomes "".
        If Val(strEtc7) < 1 Or Val(strEtc7) > 5 Then
            strEtc7 = ""
        End If

        ' Every value needed from the row has already been copied, so the table is released here.
        m2Dt = Nothing

        Dim nYn As Boolean = False
        ' Dates are yyyymmdd text, so string comparison follows date order. Before 20140701, any
        ' departure flag "Y" blocks the visit; from then on, it blocks only when strEtc7 is "01".
        If Ymd >= "20140701" Then
            If UCase(strDprt) = "Y" And strEtc7 = "01" Then
                nYn = True
            End If
        ElseIf UCase(strDprt) = "Y" Then
            nYn = True
        End If

        If nYn = True Then
            MsgBox(wjSuname & "님은 현재 출국중입니다.!! 진료를 할수없습니다.!!",
                    MsgBoxStyle.Information, "가 온 시 스 템 (주)")
            nGubun = "B"
            Message2Read = False
            Exit Function
        End If

        '2010년 3월 1일부터 변경
        If Trim(Yuhyung) = "05" Then
            ' Only for visit type "05" from 20100301: codes B005 or B006, or B012 or B013 when
            ' strEtc14 is B001 or B002, need a non-blank Etc7 (msg2_etc11).
            If Trim(Ymd) >= "20100301" And
                ((UCase(careR.m2Specialcode) = "B005" Or UCase(careR.m2Specialcode) = "B006") Or
                  ((UCase(strEtc14) = "B001" Or UCase(strEtc14) = "B002") And (UCase(careR.m2Specialcode) = "B012" Or UCase(careR.m2Specialcode) = "B013"))) _
            And Trim(careR.Etc7) = "" Then
                MsgBox("2010년 3월 1일부터 선택의료기관환자 진료의뢰를 받은경우(`B005`, `B006`, `B010`, `B012`, `B013`)에는 선택의료기관기호를 선택하여야 합니다.!!",
                        MsgBoxStyle.Information, "가 온 시 스 템 (주)")
                nGubun = "B"
                Message2Read = False
                Exit Function
            End If
            ' The non-"M" and "M" branches share the same three checks; only the "M" branch adds a
            ' final catch-all check for other codes.
            If Not UCase(WKSREC(Saup).kSetup10) = "M" Then
                If UCase(careR.m2Specialcode) = "M001" Or UCase(careR.m2Specialcode) = "M002" Or UCase(careR.m2Specialcode) = "B001" Or UCase(careR.m2Specialcode) = "B002" Then
                    ' The empty Then branch lets the visit pass when kiho1 equals the facility
                    ' number, or Etc1 is not "00", or kiho2 equals the facility number. For
                    ' example, kiho1 and kiho2 both differ and Etc1 is "00", so the visit is
                    ' rejected. The message shown then depends on Etc5.
                    If Not (Trim(careR.m2yKiho1) <> Trim(yYkiho4) And Trim(careR.Etc1) = "00") OrElse
                        Trim(careR.m2yKiho2) = Trim(yYkiho4) Then
                    Else
                        If UCase(careR.Etc5) <> "Y" Then
                            MsgBox("의료급여(1,2종) 환자중 선택의료급여기관 적용자(조건부연장승인자), " & vbCrLf _
                                & "선택의료급여기관 자발적 참여자는 선택하지않은 다른 의료급여기관에서 " & vbCrLf _
                                & "진료의뢰서없이 진료시 환자본인이 진료비 전체(100%)를 부담하여야 합니다.",
                                    MsgBoxStyle.Information, "가 온 시 스 템 (주)")
                        Else
                            MsgBox("의료급여(1,2종) 환자중 선택의료급여기관 적용자(조건부연장승인자), " & vbCrLf _
                                & "선택의료급여기관 자발적 참여자는 선택하지않은 다른 의료급여기관에 " & vbCrLf _
                                & "진료의뢰되어 진료시 `B005`, `B006`, `B007`, `B008`, `B009`, `B010`, `B099`를 선택하여야 합니다.",
                                    MsgBoxStyle.Information, "가 온 시 스 템 (주)")
                        End If
                        nGubun = "B"
                        Message2Read = False
                        Exit Function
                    End If
                ElseIf UCase(careR.m2Specialcode) = "B005" Or UCase(careR.m2Specialcode) = "B006" Or UCase(careR.m2Specialcode) = "B007" Or
                        UCase(careR.m2Specialcode) = "B008" Or UCase(careR.m2Specialcode) = "B009" Or UCase(careR.m2Specialcode) = "B012" Or
                        UCase(careR.m2Specialcode) = "B013" Or UCase(careR.m2Specialcode) = "B099" Then
                    ' B009, B012, B013 and B099 always pass; B005 to B008 pass only when Etc5 is
                    ' "Y".
                    If UCase(careR.Etc5) = "Y" Or UCase(careR.m2Specialcode) = "B009" Or UCase(careR.m2Specialcode) = "B012" Or
                        UCase(careR.m2Specialcode) = "B013" Or UCase(careR.m2Specialcode) = "B099" Then
                    Else
                        MsgBox("의료급여(1,2종) 환자중 선택의료급여기관 적용자(조건부연장승인자), " & vbCrLf _
                                & "선택의료급여기관 자발적 참여자는 선택하지않은 다른 의료급여기관에 " & vbCrLf _
                                & "진료의뢰되어 진료시 `진료의뢰여부`를 선택하여야 합니다.",
                                    MsgBoxStyle.Information, "가 온 시 스 템 (주)")
                        nGubun = "B"
                        Message2Read = False
                        Exit Function
                    End If
                ElseIf Trim(careR.m2Specialcode) = "" And Trim(careR.m2Resymd) <> "" _
                        And Trim(careR.m2Resymd) <= Trim(Ymd) Then
                    MsgBox("급여제한일자에 해당하는 환자는 선택의료급여기관을 선택하지 않으면 " & vbCrLf _
                            & "환자본인이 진료비 전체(100%)를 부담하여야 합니다.",
                                MsgBoxStyle.Information, "가 온 시 스 템 (주)")
                    nGubun = "B"
                    Message2Read = False
                    Exit Function
                End If
            Else
                If UCase(careR.m2Specialcode) = "M001" Or UCase(careR.m2Specialcode) = "M002" Or UCase(careR.m2Specialcode) = "B001" Or UCase(careR.m2Specialcode) = "B002" Then
                    ' Same pass rule as the non-"M" branch above.
                    If Not (Trim(careR.m2yKiho1) <> Trim(yYkiho4) And Trim(careR.Etc1) = "00") OrElse
                        Trim(careR.m2yKiho2) = Trim(yYkiho4) Then
                    Else
                        If UCase(careR.Etc5) <> "Y" Then
                            MsgBox("의료급여(1,2종) 환자중 선택의료급여기관 적용자(조건부연장승인자), " & vbCrLf _
                                & "선택의료급여기관 자발적 참여자는 선택하지않은 다른 의료급여기관에서 " & vbCrLf _
                                & "진료의뢰서없이 진료시 환자본인이 진료비 전체(100%)를 부담하여야 합니다.",
                                    MsgBoxStyle.Information, "가 온 시 스 템 (주)")
                        Else
                            MsgBox("의료급여(1,2종) 환자중 선택의료급여기관 적용자(조건부연장승인자), " & vbCrLf _
                                & "선택의료급여기관 자발적 참여자는 선택하지않은 다른 의료급여기관에 " & vbCrLf _
                                & "진료의뢰되어 진료시 `B005`, `B006`, `B007`, `B008`, `B009`, `B010`, `B099`를 선택하여야 합니다.",
                                    MsgBoxStyle.Information, "가 온 시 스 템 (주)")
                        End If
                        nGubun = "B"
                        Message2Read = False
                        Exit Function
                    End If
                ElseIf UCase(careR.m2Specialcode) = "B005" Or UCase(careR.m2Specialcode) = "B006" Or UCase(careR.m2Specialcode) = "B007" Or
                        UCase(careR.m2Specialcode) = "B008" Or UCase(careR.m2Specialcode) = "B009" Or UCase(careR.m2Specialcode) = "B012" Or
                        UCase(careR.m2Specialcode) = "B013" Or UCase(careR.m2Specialcode) = "B099" Then
                    ' Same pass rule as above: B009, B012, B013 and B099 always pass, and B005 to
                    ' B008 need Etc5 "Y".
                    If UCase(careR.Etc5) = "Y" Or UCase(careR.m2Specialcode) = "B009" Or UCase(careR.m2Specialcode) = "B012" Or
                        UCase(careR.m2Specialcode) = "B013" Or UCase(careR.m2Specialcode) = "B099" Then
                    Else
                        MsgBox("의료급여(1,2종) 환자중 선택의료급여기관 적용자(조건부연장승인자), " & vbCrLf _
                                & "선택의료급여기관 자발적 참여자는 선택하지않은 다른 의료급여기관에 " & vbCrLf _
                                & "진료의뢰되어 진료시 `진료의뢰여부`를 선택하여야 합니다.",
                                    MsgBoxStyle.Information, "가 온 시 스 템 (주)")
                        nGubun = "B"
                        Message2Read = False
                        Exit Function
                    End If
                ElseIf Trim(careR.m2Specialcode) = "" And Trim(careR.m2Resymd) <> "" _
                        And Trim(careR.m2Resymd) <= Trim(Ymd) Then
                    MsgBox("급여제한일자에 해당하는 환자는 선택의료급여기관을 선택하지 않으면 " & vbCrLf _
                            & "환자본인이 진료비 전체(100%)를 부담하여야 합니다.",
                                MsgBoxStyle.Information, "가 온 시 스 템 (주)")
                    nGubun = "B"
                    Message2Read = False
                    Exit Function
                Else
                    ' Any other code, including a blank code without a restriction date, is
                    ' rejected only when Etc5 is not "Y" and Etc1 is still "00".
                    If Not Trim(careR.Etc5) = "Y" Then
                        If Trim(careR.Etc1) = "00" Then
                            MsgBox("의료급여(1,2종) 환자가 2차 이상의 의료급여기관에서 " & vbCrLf _
                                    & "진료의뢰서없이 진료시 `진료의뢰예외사항`에 적용되지 않으면 " & vbCrLf _
                                    & "환자본인이 진료비 전체(100%)를 부담하여야 합니다.",
                            MsgBoxStyle.Information, "가 온 시 스 템 (주)")
                            nGubun = "B"
                            Message2Read = False
                            Exit Function
                        End If
                    End If
                End If
            End If
        End If

        ' Every check passed; careR holds the reply data for the caller.
        Message2Read = True

    End Function
End Module
