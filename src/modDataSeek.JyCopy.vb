' Copies one day's order records from a source array into a record set, and provides the database
' lookups and updates that go with them. jyRecordCopy filters the entries of tjyR. It appends the
' kept ones to ojrsR.jyR and calls ListBuAdd and ysRepSeek for each. It then writes a reduced
' Chongto and cleared per-day fields back into the source entry, ready for the next day's copy.
' getYsGonghyu decides the Jy7 flag during the copy. JiwonAddorderPickupCheck runs only after
' JiwonAddorderCheck finds a matching ch row. The gd routines either insert through GdReplace or
' update through GdUpdate, each followed by ChUpdate.
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports System.Reflection
Imports pelnodexCalculateStructure.clsCalculateStructure
Imports pelnodexModCommon
Imports pelnodexModCommon.clsCommFunction
Imports pelnodexModCommon.modCommon
Imports pelnodexModCommon.modCommon.DbConnect
Imports pelnodexControls
Imports pelnodexModComRecord.modComRecord
Imports pelnodexModComRecord.modComRecord.common
Imports pelnodexModels.Cs2002
Imports pelnodexModels.Cs2002.clsTable

Partial Module modDataSeek

    ''' <summary>
    ''' Both arrays are used from index 1, and slot 0 stays unused. tjyR is ByRef and is edited in
    ''' place. Its OldJyAuto and ReIn are cleared before the copy, and its Chongto and per-day
    ''' fields are rewritten after the copy. endCodes, when given, collects the codes that ysEndSeek
    ''' ended, across calls that share the set.
    ''' </summary>
    Private Sub jyRecordCopy(
            ByRef ojrsR As jinryoRecords, ByRef tjyR() As jyRecord, ByVal inDay As Integer, Optional ByVal tHanbang As Boolean = False,
            Optional ByVal endCodes As HashSet(Of String) = Nothing
    )

        Dim jCount As Integer
        Dim jOrder() As String
        Dim onSkip As Boolean

        jCount = 0
        ' Restarts the output as a single empty slot 0, so the copied records occupy 1..jCount.
        ' When nothing is kept, UBound(ojrsR.jyR) is 0.
        ojrsR.jyR = Nothing
        ReDim Preserve ojrsR.jyR(0)

        For ii = 1 To UBound(tjyR)

            onSkip = False
            With tjyR(ii)
                ' An entry with Chongto 0 is never copied and its source entry is left untouched.
                If .Chongto = 0 Then
                    onSkip = True
                Else
                    ' Coded entries outside the "M" group with a positive Chongto are checked with
                    ' ysEndSeek. When it returns True, the entry is dropped, its code is added to
                    ' endCodes, and the rest of the loop body, including the source updates, is
                    ' skipped.
                    If Not Trim(.ysCode) = "" And
                            Not (UCase(.Gu) = "M" Or
                            UCase(.Extendcode) = "M") And
                            .Chongto > 0 Then

                        ' addEndSeek is False only when endCodes already holds this code, so a
                        ' repeated code passes False to ysEndSeek. With endCodes Nothing it is
                        ' always True.
                        Dim addEndSeek As Boolean = Not (endCodes IsNot Nothing AndAlso endCodes.Any(Function(x) x = .ysCode))

                        If ysEndSeek(.ysCode, ojrsR.jrR.Ymd, tHanbang, .Myung, addEndSeek) Then
                            endCodes?.Add(.ysCode)
                            onSkip = True
                            Continue For
                        End If
                    End If

                    ' Jy10 holds tab-separated per-day flags, and the flag at position inDay-1
                    ' must be "1". For example, "1<tab>0<tab>1" with inDay 2 gives "0", so the
                    ' entry is skipped. If Jy10 has fewer fields than inDay, the day test passes.
                    ' Because And binds tighter than Or, the Not(...) part accepts three cases.
                    ' The first is Setup60 "J" with no code, a name and a positive Chongto. The
                    ' second is a code with a positive Chongto. The third is a code with Chongto
                    ' below -1 when Weibgu is "1".
                    jOrder = Split(.Jy10, vbTab)
                    Dim dayIndex As Integer = inDay - 1
                    If (jOrder.Length > dayIndex AndAlso jOrder(dayIndex) <> "1") Or
                        Not (UCase(WSREC.Setup60) = "J" And Trim(.ysCode) = "" And Trim(.Myung) <> "" And .Chongto > 0 Or
                        Trim(.ysCode) <> "" And .Chongto > 0 Or
                        Trim(.ysCode) <> "" And .Chongto < -1 And Trim(ojrsR.jrR.Weibgu) = "1") Then
                        onSkip = True
                    Else
                        ' Counts the "1" flags up to and including this day. "1<tab>0<tab>1" with
                        ' inDay 3 gives 2. A shorter Jy10 is counted in full.
                        .OrderCount = Array.FindAll(jOrder.Take(dayIndex + 1).ToArray, Function(x) x = "1").Count
                        If inDay > 1 Then
                            tjyR(ii).OldJyAuto = 0
                            tjyR(ii).ReIn = "0"
                        End If
                    End If
                End If
            End With

            If onSkip Then Continue For

            With tjyR(ii)
                ' A blank orderNumber becomes mIlto as five digits, then Ymd, then the current
                ' time to milliseconds. For example, mIlto 12 starts the number with "00012".
                If Trim(.orderNumber) = "" Then
                    .orderNumber = Format(.mIlto, "00000") & ojrsR.jrR.Ymd & Format(Date.Now, "HHmmssfff")
                End If
            End With

            ' jCount rises once per kept entry, and Preserve keeps the records already copied.
            jCount = jCount + 1
            ReDim Preserve ojrsR.jyR(jCount)

            ojrsR.jyR(jCount) = tjyR(ii)

            With ojrsR.jyR(jCount)
                Call ListBuAdd(ojrsR.ListBu, ojrsR.jyR(jCount), tHanbang)
                Call ysRepSeek(tHanbang, .ysCode, ojrsR.jrR.Ymd, True, True, .Myung)

                ' Outside tewonDay, a positive Chongto is capped to 1 in the copy when the entry
                ' passes 반복처방. This applies only when dpGubun falls outside the string range
                ' "04".."06" and NotReChongto is not "1".
                If Not ojrsR.tewonDay Then

                    If 반복처방(ojrsR.jyR(jCount), ojrsR.jrR.Weibgu) AndAlso
                       .Chongto > 0 AndAlso
                       Not (Trim(.dpGubun) >= "04" And Trim(.dpGubun) <= "06") AndAlso .NotReChongto <> "1" Then
                        .Chongto = 1
                    End If

                End If
                .Yongbup = GetStr(.Yongbup, 0)
                If Trim(.Username) = "" Then
                    .Username = Trim(USERNAME)
                End If
                .Myung = GetStr(.Myung, 0)

                ' AndAlso binds tighter than OrElse, so tHanbang alone satisfies the first group.
                ' Otherwise Yakgu must be >= "3" with hCode "03" or "04". dpGubun < "01" is a
                ' string comparison, so a blank value passes. When the outer test holds but the
                ' inner case does not set "1", TewonYak keeps whatever value came from the source.
                If (Not tHanbang AndAlso .Yakgu >= "3" AndAlso (.hCode = "03" Or .hCode = "04") OrElse tHanbang) AndAlso
                    Not .ysCode = "" AndAlso
                    ojrsR.jrR.Weibgu = "1" AndAlso
                    ojrsR.tewonDay AndAlso
                    ojrsR.jrR.teChongto > 0 AndAlso
                    .dpGubun < "01" Then

                    ' With teChongto 1, only an entry with OldJyAuto 0 and Chongto 1 is marked.
                    ' With teChongto 3, an entry with Chongto 2 is marked and one with Chongto 1
                    ' is not.
                    Select Case ojrsR.jrR.teChongto
                        Case 1
                            If .OldJyAuto <> 0 OrElse .Chongto <> 1 Then Exit Select
                            .TewonYak = "1"
                        Case Else
                            If .Chongto > 1 Then .TewonYak = "1"
                    End Select
                Else
                    .TewonYak = "0"
                End If

                ' From the second day on, Jy7 starts at "0" and becomes "1" only when all of these
                ' hold: Jr7 is "Y", GonghyuRepeat is set, and Yakgu is "1" or "2". hCode must be
                ' "05" or "08", or "04" when tHanbang is set. Finally, getYsGonghyu must return
                ' "Y".
                If inDay > 1 Then
                    .Jy7 = "0"
                    If UCase(ojrsR.jrR.Jr7) = "Y" AndAlso
                       WSREC.GonghyuRepeat = True AndAlso
                        ((Trim(.Yakgu) = "1" Or Trim(.Yakgu) = "2") And
                        (Not tHanbang And (Trim(.hCode) = "05" Or Trim(.hCode) = "08") Or
                        tHanbang And Trim(.hCode) = "04")) AndAlso
                         getYsGonghyu(.ysCode, ojrsR.jrR.Ymd, tHanbang) = "Y" Then
                        .Jy7 = "1"
                    End If
                End If

                ' Rewrites the source entry so that the next call sees the remaining count. With
                ' Weibgu "1", a repeat entry or a name-only entry counts down, so Chongto 3
                ' becomes 2. A negative count, NotReChongto "1", or dpGubun "04".."06" with a
                ' dpCode sets it to 0 instead.
                With tjyR(ii)
                    If Trim(ojrsR.jrR.Weibgu) = "1" Then
                        If (.Chongto > 0 And 반복처방(tjyR(ii), ojrsR.jrR.Weibgu)) Or
                            (Trim(.ysCode) = "" And Trim(.Myung) <> "") Then
                            If .Chongto < 0 Then
                                .Chongto = 0
                            ElseIf .NotReChongto = "1" Then
                                .Chongto = 0
                            ElseIf Trim(.dpGubun) >= "04" And Trim(.dpGubun) <= "06" And Trim(.dpCode) <> "" Then
                                .Chongto = 0
                            Else
                                .Chongto = .Chongto - 1
                            End If
                        Else
                            ' Other entries go to 0 when Wecode is blank, or when Chongto is below
                            ' 1. Otherwise they keep their count.
                            If .Chongto < 1 And Not Trim(.Wecode) = "" Then
                                .Chongto = 0
                            ElseIf Trim(.Wecode) = "" Then
                                .Chongto = 0
                            End If
                        End If
                        .gsChk = ""
                    Else
                        ' For other Weibgu values, Setup115 "Y" counts down only hCode "06". "A"
                        ' zeroes hCode "03" and "04" and counts down the rest. Any other setting
                        ' zeroes the count.
                        Select Case WSREC.Setup115
                            Case "Y"
                                If Trim(.hCode) = "06" Then
                                    If .Chongto < 0 Then
                                        .Chongto = 0
                                    Else
                                        .Chongto = .Chongto - 1
                                    End If
                                Else
                                    .Chongto = 0
                                End If
                            Case "A"
                                If .hCode = "03" Or .hCode = "04" Then
                                    .Chongto = 0
                                Else
                                    If .Chongto < 0 Then
                                        .Chongto = 0
                                    Else
                                        .Chongto = .Chongto - 1
                                    End If
                                End If
                            Case Else
                                .Chongto = 0
                        End Select
                    End If
                    ' Clears the per-day values on the source and stamps Gumsaymd and Username, so
                    ' that a later copy starts from a fresh state.
                    .Auto = 0
                    .OldJyAuto = 0
                    .Gumsaymd = ojrsR.jrR.Ymd
                    .gsChk = ""
                    .Bs = CStr(0)
                    .rIlto = 0
                    .lIlto = 0
                    .dIlto = 0
                    .bIlto = 0
                    .Simya = ""
                    .Username = USERNAME
                    .Etc1 = ""
                    .Etc3 = ""
                    .Jy6 = "0"
                    .Jy7 = "0"
                    .Jy8 = "0"
                End With
            End With

        Next ii

    End Sub

    ''' <summary>
    ''' Reads the latest row of hjk (when tHanbang) or jk whose jk_ymd is on or before Ymd. No row
    ''' gives "N". Otherwise the result is "N" when GHcheck is "Y", and "Y" in every other case,
    ''' including a Nothing GHcheck. LIMIT 1 means the loop runs at most once.
    ''' </summary>
    Public Function getYsGonghyu(ByVal ysCode As String, ByVal Ymd As String, Optional tHanbang As Boolean = False) As String

        Dim sqlText$
        Dim table$

        If tHanbang Then
            table = "hjk"
        Else
            table = "jk"
        End If

        sqlText = $" SELECT * FROM {table} 
             WHERE jk_code= @ysCode
             AND jk_ymd <= @Ymd
             ORDER BY jk_ymd DESC LIMIT 1 "

        Dim jkRows = DpQuery(Of pelnodexModels.Cs2002.Jk)(myCon, sqlText, New With {ysCode, Ymd}, "cs2002")
        If jkRows.Count = 0 Then
            getYsGonghyu = "N"
        Else
            For Each dr In jkRows
                getYsGonghyu = IIf(Trim(If(dr.GHcheck, "")) = "Y", "N", "Y")
            Next
        End If

    End Function

    ''' <summary>
    ''' Builds a deletion notice for a patient's item and sends it, unless Setup4 is "Y" and
    ''' RegistPrescriptBool is set. The title date is wJr.Ymd when the ("msg","day") base-list entry
    ''' exists, and today otherwise.
    ''' </summary>
    Public Sub DeleteMessageSending(ByVal wJr As jrRecord, bsCode As String,
                                    ByVal ysCode As String, ByVal ysMyung As String, bCode As String,
                                    Optional ByVal minusTrue As Boolean = False, Optional ByVal Symd As String = "",
                                    Optional ByVal Eymd As String = "", Optional ymdList As List(Of String) = Nothing,
                                    Optional RegistPrescriptBool As Boolean = False)

        Dim titleYmd$ = If(clsBaseList.Exists("msg", "day"), wJr.Ymd, Format(Date.Now, "yyyyMMdd"))
        Dim msg$

        If Not (WSREC.Setup4 = "Y" And RegistPrescriptBool) Then

            ' With minusTrue, the notice covers Symd to Eymd. Each value is taken through Val and
            ' the mask, which inserts separators after the fourth and sixth digits. Any ymdList
            ' dates are appended, joined by commas, under a label that depends on bCode "01" and
            ' the 약국_삭제메세지모두전송 setting.
            If minusTrue Then
                msg = " 차트번호 : " & wJr.Chart & " `" & wJr.Suname & "`님의 " & Format(Val(Symd), "0000년 00월 00일") & "부터 "
                msg = msg & Format(Val(Eymd), "0000년 00월 00일") & "까지 진료내역중" & vbCrLf
                msg = msg & " 약수가코드:`" & ysCode & "` 약수가명칭:`" & ysMyung & "`이(가) 삭제되었습니다.!!"
                If ymdList IsNot Nothing AndAlso ymdList.Count > 0 Then
                    Dim myString = If(BaseListR.지원실.약국_삭제메세지모두전송 = False AndAlso bCode = "01", "조제완료일자", "일자")
                    msg += $"{vbCrLf}{myString}: {Join(ymdList.Select(Function(x) Val(x).ToString("0000-00-00")).ToArray, ", ")}"
                End If
            Else
                msg = " 차트번호 : " & wJr.Chart & " `" & wJr.Suname & "`님의 " & Format(Val(wJr.Ymd), "000년 00월 00일") & " 진료내역중" & vbCrLf
                msg = msg & " 약수가코드:`" & ysCode & "` 약수가명칭:`" & ysMyung & "`이(가) 삭제되었습니다.!!"
            End If

            With New MeMessageManager(titleYmd, msg)

                ' The ward computers for bsCode always receive the notice. The support computers
                ' for bCode are left out only when bCode is "01", 약국_삭제메세지모두전송 is False, and no
                ' ymdList dates were given.
                .AddComputerNamesOfWard(bsCode)

                If Not (bCode = "01" AndAlso Not BaseListR.지원실.약국_삭제메세지모두전송 AndAlso (ymdList Is Nothing OrElse ymdList.Count = 0)) Then
                    .AddComputerNamesOfJiwon(bCode)
                End If
                .SendMessage()

            End With
        End If

    End Sub

    ''' <summary>
    ''' Returns "1" when the first value of the query reads True, meaning a non-cancelled chTbl row
    ''' matches, and "0" otherwise. ch_jinchal is included only when the site's kSetup10 is "M" or
    ''' its kSetup28 is "Y".
    ''' </summary>
    Friend Function JiwonAddorderCheck(ByVal chTbl As String, ByVal gubun As String, ByVal saup As String, ByVal weibgu As String, ByVal chart As String, ByVal yuhyung As String, ByVal jinchal As String, ByVal ymd As String) As String

        Dim sqlText$

        sqlText = $" SELECT 1 FROM {chTbl}"
        sqlText = sqlText & " WHERE ch_saup = @Saup "                               'saup
        sqlText = sqlText & " AND ch_gubun = @Gubun"                                'gubun
        sqlText = sqlText & " AND ch_weibgu = @Weibgu "                             'weibgu
        sqlText = sqlText & " AND ch_chart = @Chart "                               'chart
        sqlText = sqlText & " AND ch_yuhyung = @Yuhyung "                           'yuhyung

        If UCase(Trim(WKSREC(Val(saup)).kSetup10)) = "M" Or
            UCase(Trim(WKSREC(Val(saup)).kSetup28)) = "Y" Then

            sqlText = sqlText & " AND ch_jinchal = @Jinchal "                       'jinchal
        End If

        sqlText = sqlText & " AND ch_ymd = @Ymd "                                   'ymd
        sqlText = sqlText & " AND ch_dc <> '1' "

        If DpQueryFirst(Of Boolean)(myCon, sqlText, New With {saup, gubun, weibgu, chart, yuhyung, jinchal, ymd}, "cs2002") Then
            Return "1"
        Else
            Return "0"
        End If

    End Function

    Friend Function JiwonAddorderPickupCheck(ByVal chTbl As String, ByVal gubun As String, ByVal saup As String, ByVal weibgu As String, ByVal chart As String, ByVal yuhyung As String, ByVal jinchal As String, ByVal ymd As String) As String

        Dim sqlText$
        ' The jr table is chosen per month. The first six characters of ymd are appended to "jr".
        Dim jrTbl$ = "jr" & Left(ymd, 6)
        Dim onResult As Boolean = False
        ' The jr query runs only when this check returns "1", so onResult stays False otherwise.
        Dim rett As String = JiwonAddorderCheck(chTbl, gubun, saup, weibgu, chart, yuhyung, jinchal, ymd)

        If rett = "1" Then

            sqlText = $" SELECT 1 FROM {jrTbl}"
            sqlText = sqlText & " WHERE jr_saup = @Saup "                               'saup
            sqlText = sqlText & " AND jr_weibgu = @Weibgu "                             'weibgu
            sqlText = sqlText & " AND jr_chart = @Chart "                               'chart
            sqlText = sqlText & " AND jr_yuhyung = @Yuhyung "                           'yuhyung

            If UCase(Trim(WKSREC(Val(saup)).kSetup10)) = "M" Or
                UCase(Trim(WKSREC(Val(saup)).kSetup28)) = "Y" Then

                sqlText = sqlText & " AND jr_jinchal = @Jinchal "                       'jinchal
            End If

            sqlText = sqlText & " AND jr_etc3 = '1' "
            sqlText = sqlText & " AND jr_ymd = @Ymd "                                   'ymd
            sqlText = sqlText & " AND jr_dc <> '1' "

            ' Runs against the database named by JinryoDir plus saup. It additionally requires
            ' jr_etc3 to be '1'. The result is "1" only when both the ch row and this jr row are
            ' found.
            onResult = DpQueryFirst(Of Boolean)(myCon, sqlText, New With {saup, weibgu, chart, yuhyung, jinchal, ymd}, WSREC.JinryoDir & saup)

        End If

        If rett <> "1" OrElse onResult = False Then
            Return "0"
        Else
            Return "1"
        End If

    End Function

    '양방 보험 청구 관련
    Private Sub gdSave_Yangbang_IbwonSave(ByVal gdTbl As String, ByVal chTbl As String, ByVal laTbl As String, ByVal Gubun As String, ByVal ojrR As jrRecord, ByRef gdR As gdRecord, ByRef labCheck As Boolean, ByVal Temp() As String, ByVal chJupchk As String, ByVal reSave As Boolean)

        ' Finds the open inpatient gd row (gd_weibgu '2') for this chart, date, gubun and
        ' sebugubun. It adds gd_jinchal under the same site setup as the checks above. It then
        ' inserts or updates, and afterwards keeps the ch table, and for gubun "03" the laTbl
        ' interface, in step.
        Dim sqlText As String

        sqlText = $"SELECT gd_auto, gd_chamgo, gd_chk, gd_okchk, gd_jupchk, gd_etc10
                FROM {gdTbl} 
                WHERE gd_saup = '{MySqlHelper.EscapeString(ojrR.Saup & "")}' 
                AND gd_weibgu = '2' 
                AND gd_chart = '{MySqlHelper.EscapeString(ojrR.Chart & "")}' 
                AND gd_yuhyung = '{MySqlHelper.EscapeString(ojrR.Yuhyung & "")}' 
                AND gd_ymd = '{MySqlHelper.EscapeString(gdR.Ymd & "")}' 
                AND gd_gubun = '{MySqlHelper.EscapeString(gdR.Gubun & "")}' 
                AND gd_sebugubun = '{MySqlHelper.EscapeString(gdR.sebuGubun & "")}' 
                AND gd_dc <> '1' "

        If UCase(Trim(WKSREC(ojrR.Saup).kSetup10)) = "M" Or
                UCase(Trim(WKSREC(ojrR.Saup).kSetup28)) = "Y" Then

            sqlText = sqlText & $"
                AND gd_jinchal = '{MySqlHelper.EscapeString(ojrR.Jinchal & "")}' "                         'jinchal

        End If

        With My_SELECT(myCon, sqlText, WSREC.DBDir)

            If .Rows.Count = 0 Then

                ' With no row, GdReplace supplies the new Auto, which ChUpdate and InterfaceUpdate
                ' then read from gdR.
                gdR.Auto = GdReplace(gdTbl, Gubun, Temp, gdR, ojrR)
                Call ChUpdate(chTbl, Gubun, chJupchk, gdR, ojrR)
                If gdR.Gubun = "03" Then Call InterfaceUpdate(gdR, 0, laTbl)

            Else

                With .Rows(0)
                    gdR.Auto = CDbl(.Item("gd_auto"))
                    Dim qChk As String = Trim((.Item("gd_chk") & ""))
                    Dim okChk As String = Trim((.Item("gd_okchk") & ""))
                    Dim jupCHk As String = Trim((.Item("gd_jupchk") & ""))
                    gdR.Etc10 = Trim((.Item("gd_etc10") & ""))
                    ' On reSave, the status flags step back so the row is processed again. gd_chk
                    ' "1" becomes "0", and gd_okchk "2" becomes "1". For gubun "03", gd_jupchk "2"
                    ' becomes "1". For "05" with SanjaeYn, jupchk becomes "0". Etc10 collapses "1"
                    ' or "2" to "1" and anything else to "0". labCheck is raised for the caller.
                    If reSave = True Then
                        labCheck = True
                        If Trim(qChk) = "1" Then qChk = "0"
                        If Trim(okChk) = "2" Then okChk = "1"
                        Select Case gdR.Gubun
                            Case "01", "02"
                                If Trim(okChk) = "2" Then okChk = "1"
                            Case "03"
                                If Trim(okChk) = "2" Then okChk = "1"
                                If Trim(jupCHk) = "2" Then jupCHk = "1"
                            Case "05"
                                If WSREC.SanjaeYn = True Then jupCHk = "0"
                        End Select
                        gdR.Etc10 = If(gdR.Etc10 = "1" Or gdR.Etc10 = "2", "1", "0")
                        Call GdUpdate(gdTbl, Gubun, qChk, okChk, jupCHk, Temp, reSave, 0, gdR, ojrR)
                    Else
                        Call GdUpdate(gdTbl, Gubun, qChk, okChk, jupCHk, Temp, reSave, 0, gdR, ojrR)
                    End If
                    Call ChUpdate(chTbl, Gubun, chJupchk, gdR, ojrR)
                    If gdR.Gubun = "03" Then Call InterfaceUpdate(gdR, 0, laTbl)

                End With

            End If
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' A call with onFirst True sets gd_etc5 '1' on the open rows for this jr Auto, chart, date and
    ''' gubun. A call with onFirst False sets gd_etc5 '0' and gd_dc '1', but only on rows that still
    ''' carry gd_etc5 '1'. gd_etc11 receives Pulv except when Hanbang is set.
    ''' </summary>
    Private Sub gdFirstEndUpdate(ByVal onFirst As Boolean, ByVal gdTbl As String,
                             ByVal Gubun As String, ByVal ojrR As jrRecord, ByVal Hanbang As Boolean)
        Dim sqlText As String

        sqlText = $"UPDATE {gdTbl} SET 
                  gd_etc5 = '{If(onFirst, "1", "0")}' "
        If Not Hanbang Then sqlText = sqlText & $",gd_etc11 = '{MySqlHelper.EscapeString(ojrR.Pulv & "")}' "
        If onFirst = False Then sqlText = sqlText & ", gd_dc = '1' "
        sqlText = sqlText & $"WHERE gd_jrauto = {ojrR.Auto} 
                  AND gd_chart = '{MySqlHelper.EscapeString(ojrR.Chart & "")}' 
                  AND gd_ymd = '{MySqlHelper.EscapeString(ojrR.Ymd & "")}' 
                  AND gd_gubun = '{MySqlHelper.EscapeString(Gubun & "")}' 
                  AND gd_dc <> '1' "

        If onFirst = False Then sqlText = sqlText & " AND gd_etc5 = '1' "

        My_EXECUTE(myCon, sqlText, WSREC.DBDir)

    End Sub

    ''' <summary>
    ''' Returns ei_auto for the chart and the year formed by the first four characters of Ymd. It
    ''' returns 0 when no exam_injuk row exists. If several rows match, the first returned row is
    ''' used.
    ''' </summary>
    Public Function eiAutoSeek(ByVal Chart As String, ByVal Ymd As String) As Double

        Dim sqlText As String

        sqlText = $" SELECT ei_auto FROM exam_injuk WHERE ei_chart = '{MySqlHelper.EscapeString(Chart & "")}' AND ei_yyyy = '{MySqlHelper.EscapeString(Left(Ymd, 4) & "")}' "

        With My_SELECT(myCon, sqlText, "exam")

            If Not .Rows.Count = 0 Then
                eiAutoSeek = CDbl(.Rows(0).Item("ei_auto"))
            Else
                eiAutoSeek = 0
            End If

        End With

    End Function

End Module
