Imports pelnodexModCommon
Imports pelnodexModCommon.modCommon

Partial Module modDataSeek
    ''' <summary>
    ''' Rewrites the existing jy row keyed by ojyR.OldJyAuto together with the visit's chart and
    ''' ymd, choosing one of four UPDATE shapes from Hanbang and jyInserted. When jyInserted is
    ''' True, the full set of current and previous (o-prefixed) columns is written, and unless
    ''' callFromEntry is set, syTableInsert is called afterwards. When it is False, only a narrow
    ''' set of columns is refreshed. A JdTabTag of "PICKUP" also copies Bs into the matching ch row.
    ''' </summary>
    Public Sub jyTableUpdate(
        DBNAME As String,
        ojrR As pelnodexCalculateStructure.clsCalculateStructure.jrRecord,
        ojyR As pelnodexCalculateStructure.clsCalculateStructure.jyRecord,
        jyInserted As Boolean,
        jyTbl As String,
        syTbl As String,
        proGubun As String,
        PJINCHAL As String,
        EMRSignAuto As String,
        EMRDocSignAuto As String,
        mUsrR As pelnodexVarSetup.clsVarSetup.userRecord,
        Optional callFromEntry As Boolean = False,
        Optional callFromByEntry As Boolean = False,
        Optional PickUpActing As Boolean = False,
        Optional Hanbang As Boolean = False,
        Optional saveGubun As Integer = 0,
        Optional JdTabTag As String = ""
    )
        ' Inside the With block, ".Field" and "ojyR.Field" both refer to the same ojyR, and the
        ' code mixes the two forms.
        With ojyR
            ' The label object's Kind comes from saveGubun. Its label is read only through the
            ' delegate o, at the point where syTableInsert is called.
            Dim cx As New LabelSelector()
            cx.Kind = saveGubun

            Dim s_dbName As String
            Dim tmp As String

            ' Both sign values are written unquoted (jy_upsign, jy_docsign), so a non-numeric
            ' value is forced to "0" to keep the statement valid.
            If Not IsNumeric(EMRSignAuto) Then EMRSignAuto = "0"
            If Not IsNumeric(EMRDocSignAuto) Then EMRDocSignAuto = "0"

            ' Chamgo and pChamgo go through GetStr before being quoted into jy_chamgo and
            ' jy_ochamgo.
            ojyR.Chamgo = GetStr(ojyR.Chamgo, 0)
            ojyR.pChamgo = GetStr(ojyR.pChamgo, 0)

            s_dbName = DBNAME

            ' Wraps GetKindLabel in a delegate. o.Invoke() is evaluated only in the two jyInserted
            ' branches that call syTableInsert.
            Dim o As New ResultFunc(Of String)(AddressOf cx.GetKindLabel)

            ' The change history is touched only when a previous order exists (pIlto, pHaesu and
            ' pChongto all above zero) and at least one of Ilto, Haesu, Chongto or Yongbup differs
            ' from its p-value. Otherwise OrderListStr is left as it came in.
            If ojyR.pIlto > 0 And ojyR.pHaesu > 0 And ojyR.pChongto > 0 Then
                If (ojyR.Ilto = ojyR.pIlto And
                    ojyR.Haesu = ojyR.pHaesu And
                    ojyR.Chongto = ojyR.pChongto And
                    ojyR.Yongbup = ojyR.pYongbup) = False Then
                    Dim tmpLogStr As String
                    Dim tmpLogStr1 As String


                    ' The local time for the new history entry.
                    tmpLogStr = Format(Now, "yyyy-MM-dd HH:mm:ss")
                    tmpLogStr1 = tmpLogStr & vbTab &
                                            ojyR.Ilto & vbTab &
                                            ojyR.Haesu & vbTab &
                                            ojyR.Chongto & vbTab &
                                            ojyR.Yongbup

                    ' With no history yet, the entry is first seeded with the previous values. Its
                    ' timestamp is taken from Etc3 if that is 14 characters long, else from Jy5 if
                    ' that is 14 characters long, else the current time. Format with the mask
                    ' inserts the separators, so "12345678901234" becomes "1234-56-78 90:12:34".
                    If ojyR.OrderListStr = "" Then
                        If Len(ojyR.Etc3) = 14 Then
                            ojyR.OrderListStr = Format(Val(ojyR.Etc3), "0000-00-00 00:00:00")
                        Else
                            If Len(ojyR.Jy5) = 14 Then
                                ojyR.OrderListStr = Format(Val(ojyR.Jy5), "0000-00-00 00:00:00")
                            Else
                                ojyR.OrderListStr = tmpLogStr
                            End If
                        End If
                        ' The seed entry records the pre-change values p*, so the history begins
                        ' with the order as it was before this edit.
                        ojyR.OrderListStr = ojyR.OrderListStr & vbTab &
                                            ojyR.pIlto & vbTab &
                                            ojyR.pHaesu & vbTab &
                                            ojyR.pChongto & vbTab &
                                            ojyR.pYongbup
                    End If

                    ' The current values are appended after "|". For example, an edit from 3/2/6
                    ' to 4/2/8 with an empty history yields "T0\t3\t2\t6\tx|T1\t4\t2\t8\tx".
                    ojyR.OrderListStr = ojyR.OrderListStr & "|" & tmpLogStr1

                End If
            End If

            ' Hanbang selects the column family and jyInserted selects full versus narrow. Each of
            ' the four branches builds its own UPDATE string and executes it on DBNAME &
            ' ojrR.Saup.
            If Hanbang = False Then
                ' Full non-Hanbang update: current values, the o-prefixed previous values, update
                ' user and sign, history, and the visit link. This is the only branch that also
                ' calls jyReduceInsert.
                If jyInserted = True Then

                    tmp = " UPDATE " & jyTbl & " SET "
                    tmp = tmp & " jy_durnumber = '" & .durNumber & "', "
                    tmp = tmp & " jy_orderday = '" & .OrderDay & "', "
                    tmp = tmp & " jy_orderchongto = " & .OrderChongto & ", "

                    tmp = tmp & " jy_milto = " & .mIlto & ", "
                    tmp = tmp & " jy_etc8 = '" & .Etc8 & "', "
                    tmp = tmp & " jy_etc9 = '" & .Etc9 & "', "
                    tmp = tmp & " jy_etc10 = '" & .Etc10 & "', "

                    tmp = tmp & " jy_etc6 = '" & .Etc6 & "', "
                    tmp = tmp & " jy_etc7 = '" & .Etc7 & "', "
                    tmp = tmp & " jy_tewonyak = '" & .TewonYak & "', "

                    ' The o-prefixed columns take the p-fields, so the row keeps both the prior
                    ' order and the current one side by side.
                    tmp = tmp & " jy_ogu = '" & .pGu & "', "
                    tmp = tmp & " jy_owecode = '" & .pWecode & "', "

                    tmp = tmp & " jy_oilto = " & .pIlto & ", "
                    tmp = tmp & " jy_ohaesu = " & .pHaesu & ", "
                    tmp = tmp & " jy_ochongto = " & .pChongto & ", "

                    ' The text fields Yongbup, pYongbup, Myung and OrderListStr pass through
                    ' SqlEsc before being quoted.
                    tmp = tmp & " jy_oyongbup = '" & SqlEsc(.pYongbup) & "', "
                    tmp = tmp & " jy_osimya = '" & .pSimya & "', "

                    tmp = tmp & " jy_ogonghyu = '" & .pGonghyu & "', "

                    tmp = tmp & " jy_ostat = '" & .pStat & "', "
                    tmp = tmp & " jy_ogschk = '" & .pGsChk & "', "
                    tmp = tmp & " jy_oextendcode = '" & .pExtendcode & "', "
                    tmp = tmp & " jy_ochamgo = '" & .pChamgo & "', "
                    tmp = tmp & " jy_ogiwang = '" & .pGiwang & "', "
                    tmp = tmp & " jy_odpgubun = '" & .pdpGubun & "', "
                    tmp = tmp & " jy_odpcode = '" & .pdpCode & "', "
                    tmp = tmp & " jy_osend = '" & .pSend & "', "

                    ' Records who made this change and with which sign value. The insert leaves
                    ' these columns blank or NULL.
                    tmp = tmp & " jy_upuser = '" & mUsrR.ID & "', "
                    tmp = tmp & " jy_upsign = " & EMRSignAuto & ", "
                    tmp = tmp & " jy_upcert = '" & ojyR.upCert & "', "

                    ' When called from the by-entry path, Bs, etc5 and etc2 are written only if
                    ' PickUpActing is also set. In that path etc13, the doc stamp and gschk are
                    ' not written at all.
                    If callFromByEntry = True Then
                        If PickUpActing = True Then  '약속처방 화면에서 체크후 처방복사일 경우 보험구분 변경
                            tmp = tmp & " jy_bs = '" & ojyR.Bs & "', "
                            ' Val turns Bs into a number. For example, "2" gives 2 and resets
                            ' changeorder and etc15 to '0', while "0" or "" gives 0 and leaves
                            ' them unchanged.
                            If Val(ojyR.Bs) > 0 Then
                                tmp = tmp & " jy_changeorder = '0', "
                                tmp = tmp & " jy_etc15 = '0', "
                            End If
                            tmp = tmp & " jy_etc5 = '" & .puUser & vbTab & .puDate & "', "
                            tmp = tmp & " jy_etc2 = '" & .Jy5 & "', "
                        End If
                    Else
                        ' Path for callers other than by-entry: etc13, a first-time doc stamp, Bs,
                        ' a first-time etc2, and conditionally gschk.
                        tmp = tmp & " jy_etc13 = '" & .Etc13 & "', "

                        ' docdate and docuser are filled only once. A PJINCHAL value must be
                        ' present and the stored field must still be blank, so an existing stamp
                        ' is never overwritten here.
                        If Trim(PJINCHAL) <> "" Then
                            If Trim(.docDate) = "" Then
                                tmp = tmp & " jy_docdate = DATE_FORMAT(now(),'%Y%m%d%H%i%s'), "
                            End If

                            If Trim(.docUser) = "" Then
                                tmp = tmp & " jy_docuser = '" & mUsrR.ID & "', "
                                tmp = tmp & " jy_docsign = " & EMRDocSignAuto & ", "
                            End If
                        End If

                        tmp = tmp & " jy_bs = '" & .Bs & "', "
                        ' etc2 is stamped with the database time only while Jy5 is blank, so the
                        ' first stamp is kept on later edits.
                        If Trim(.Jy5) = "" Then
                            tmp = tmp & " jy_etc2 = DATE_FORMAT(now(),'%Y%m%d%H%i%s'), "
                        End If

                        ' gschk is written only when proGubun ends in "수납등록" or "처방등록" and the
                        ' user's trimmed Part is "9". Right takes the last four characters, so
                        ' "xx처방등록" matches.
                        If Right(proGubun, 4) = "수납등록" Or Right(proGubun, 4) = "처방등록" Then
                            If Trim(mUsrR.Part) = "9" Then
                                tmp = tmp & " jy_gschk = '" & .gsChk & "', "
                            End If
                        End If
                    End If

                    ' The visit link (jrauto, weibgu, jinchal) is rewritten from ojrR on every
                    ' update, so the row follows the current jr record.
                    tmp = tmp & " jy_jrauto = " & ojrR.Auto & ", "
                    tmp = tmp & " jy_weibgu = '" & ojrR.Weibgu & "', "
                    tmp = tmp & " jy_jinchal = '" & ojrR.Jinchal & "', "

                    tmp = tmp & " jy_dup = " & .Dup & ", "

                    tmp = tmp & " jy_mcauto = " & .mcAuto & ", "
                    tmp = tmp & " jy_yscode = '" & .ysCode & "', "
                    tmp = tmp & " jy_myung = '" & SqlEsc(.Myung) & "', "
                    tmp = tmp & " jy_gu = '" & .Gu & "', "
                    tmp = tmp & " jy_wecode = '" & .Wecode & "', "
                    tmp = tmp & " jy_hcode = '" & .hCode & "', "
                    tmp = tmp & " jy_mcode = '" & .mCode & "', "
                    tmp = tmp & " jy_danga = " & .Danga & ", "
                    tmp = tmp & " jy_jumsu = '" & .Jumsu & "', "

                    tmp = tmp & " jy_ilto = " & .Ilto & ", "
                    tmp = tmp & " jy_haesu = " & .Haesu & ", "
                    tmp = tmp & " jy_chongto = " & .Chongto & ", "
                    tmp = tmp & " jy_htoyak = " & .Htoyak & ", "

                    tmp = tmp & " jy_yongbup = '" & SqlEsc(.Yongbup) & "', "
                    tmp = tmp & " jy_simya = '" & .Simya & "', "
                    tmp = tmp & " jy_extendcode = '" & .Extendcode & "', "
                    tmp = tmp & " jy_gyobu = " & .Gyobu & ", "
                    tmp = tmp & " jy_kumak = " & .Kumak & ", "
                    tmp = tmp & " jy_gumymd = '" & .Gumsaymd & "', "
                    tmp = tmp & " jy_giwang = '" & .Giwang & "', "
                    tmp = tmp & " jy_dpgubun = '" & .dpGubun & "', "
                    tmp = tmp & " jy_dpcode = '" & .dpCode & "', "
                    tmp = tmp & " jy_sutakkiho = '" & .SutakKiho & "', "

                    tmp = tmp & " jy_send = '" & .Send & "', "

                    tmp = tmp & " jy_bcode = '" & .bCode & "', "
                    tmp = tmp & " jy_jcode = '" & .jCode & "', "
                    tmp = tmp & " jy_bubcode = '" & .buBCode & "', "
                    tmp = tmp & " jy_chamgo = '" & .Chamgo & "', "

                    tmp = tmp & " jy_dilto = " & .dIlto & ", "
                    tmp = tmp & " jy_ybchasu = '" & .ybChasu & "', "

                    ' Stamps etc3 in yyyyMMddHHmmss form. That is the 14-character value the
                    ' history seeding above looks for.
                    tmp = tmp & " jy_etc3 = DATE_FORMAT(now(),'%Y%m%d%H%i%s'), "

                    ' Non-Hanbang rows keep the concatenation of Jy6, Jy7 and Jy8 in etc4,
                    ' matching what jyTableInsert writes.
                    tmp = tmp & " jy_etc4 = '" & .Jy6 & .Jy7 & .Jy8 & "', "

                    tmp = tmp & " jy_changeorder = '" & .ChangeOrder & "', "
                    tmp = tmp & " jy_changeymd = '" & .Changeymd & "', "

                    tmp = tmp & " jy_notpulv = '" & .NotPulv & "', "
                    tmp = tmp & " jy_onotpulv = '" & .pNotPulv & "', "
                    ' Stores the history assembled above. Only the two full-update branches write
                    ' etc22.
                    tmp = tmp & " jy_etc22 = '" & SqlEsc(.OrderListStr) & "', "
                    tmp = tmp & " jy_etc24 = '" & .ActingTime & "', "
                    tmp = tmp & " jy_etc25 = '" & .gubun & "', "

                    tmp = tmp & " jy_etc26 = '" & ojyR.pojang & "', "
                    tmp = tmp & " jy_etc28 = '" & ojyR.ReIn & "', "

                    ' The last SET item carries no trailing comma. Any new column must be added
                    ' before it, ending with ", ".
                    tmp = tmp & " jy_jgubun = '" & ojyR.JGubun & "' "
                    ' The row must match OldJyAuto and also the visit's chart and ymd. A row with
                    ' a different chart or ymd is left untouched.
                    tmp = tmp & " WHERE jy_auto = " & .OldJyAuto & " "
                    tmp = tmp & " AND jy_chart = '" & ojrR.Chart & "' "
                    tmp = tmp & " AND jy_ymd = '" & ojrR.Ymd & "' "

                    Call My_EXECUTE(myCon, tmp, s_dbName & ojrR.Saup)

                    ' Called after the row is written, with the same OldJyAuto, ymd and target
                    ' database, and with the updating user's ID.
                    Call jyReduceInsert(.OldJyAuto, ojrR.Ymd, s_dbName & ojrR.Saup, mUsrR.ID)

                    ' callFromEntry suppresses the sy insert. This call passes False as its
                    ' second-to-last argument, where the Hanbang branch passes True.
                    If callFromEntry = False Then
                        Call syTableInsert(
                            DBNAME, ojrR, ojyR,
                            syTbl, o.Invoke(), proGubun, PJINCHAL, EMRSignAuto, EMRDocSignAuto, mUsrR.ID,
                            False, ""
                        )
                    End If
                Else
                    ' Narrow non-Hanbang update: it leaves the o-prefixed columns, the update user
                    ' and sign, and etc22 unwritten, even when a history entry was built above.
                    tmp = " UPDATE " & jyTbl & " SET "

                    If callFromByEntry = True And PickUpActing = True Then '약속처방 화면에서 체크후 처방복사일 경우 보험구분 변경
                        tmp = tmp & " jy_bs = '" & .Bs & "', "
                        If Val(ojyR.Bs) > 0 Then
                            tmp = tmp & " jy_changeorder = '0', "
                            tmp = tmp & " jy_etc15 = '0', "
                        End If
                        tmp = tmp & " jy_etc5 = '" & .puUser & vbTab & .puDate & "', "
                        tmp = tmp & " jy_etc2 = '" & .Jy5 & "', "
                    End If

                    ' Same gschk rule as the full branch: a proGubun suffix of "수납등록" or "처방등록"
                    ' and a Part of "9".
                    If Right(proGubun, 4) = "수납등록" Or Right(proGubun, 4) = "처방등록" Then
                        If Trim(mUsrR.Part) = "9" Then
                            tmp = tmp & " jy_gschk = '" & .gsChk & "', "
                        End If
                    End If

                    tmp = tmp & " jy_durnumber = '" & .durNumber & "', "

                    tmp = tmp & " jy_etc13 = '" & .Etc13 & "', "

                    tmp = tmp & " jy_orderday = '" & .OrderDay & "', "
                    tmp = tmp & " jy_orderchongto = " & .OrderChongto & ", "

                    tmp = tmp & " jy_tewonyak = '" & .TewonYak & "', "
                    tmp = tmp & " jy_milto = " & .mIlto & ", "
                    tmp = tmp & " jy_etc8 = '" & .Etc8 & "', "
                    tmp = tmp & " jy_etc9 = '" & .Etc9 & "', "
                    tmp = tmp & " jy_etc10 = '" & .Etc10 & "', "

                    tmp = tmp & " jy_jrauto = " & ojrR.Auto & ", "
                    tmp = tmp & " jy_weibgu = '" & ojrR.Weibgu & "', "
                    tmp = tmp & " jy_jinchal = '" & ojrR.Jinchal & "', "
                    tmp = tmp & " jy_dup = " & .Dup & ", "
                    tmp = tmp & " jy_myung = '" & SqlEsc(.Myung) & "', "

                    tmp = tmp & " jy_changeorder = '" & .ChangeOrder & "', "
                    tmp = tmp & " jy_changeymd = '" & .Changeymd & "', "
                    ' The final SET item has no trailing comma, so new columns go above it.
                    tmp = tmp & " jy_notpulv = '" & .NotPulv & "' "
                    tmp = tmp & " WHERE jy_auto = " & .OldJyAuto & " "
                    tmp = tmp & " AND jy_chart = '" & ojrR.Chart & "' "
                    tmp = tmp & " AND jy_ymd = '" & ojrR.Ymd & "' "

                    Call My_EXECUTE(myCon, tmp, s_dbName & ojrR.Saup)
                End If
            Else
                ' Full Hanbang update: adds basis, seCode, chim and hyul1–3 with their o-prefixed
                ' copies. Unlike the non-Hanbang full branch, it does not write durnumber,
                ' orderday, orderchongto, etc6, etc7, etc13, etc24 or etc26, and it does not call
                ' jyReduceInsert.
                If jyInserted = True Then

                    tmp = " UPDATE " & jyTbl & " SET "

                    tmp = tmp & " jy_milto = " & .mIlto & ", "
                    tmp = tmp & " jy_etc8 = '" & .Etc8 & "', "
                    tmp = tmp & " jy_etc9 = '" & .Etc9 & "', "
                    tmp = tmp & " jy_etc10 = '" & .Etc10 & "', "

                    tmp = tmp & " jy_tewonyak = '" & .TewonYak & "', "

                    tmp = tmp & " jy_obasis = '" & .pBasis & "', "
                    tmp = tmp & " jy_osecode = '" & .pSeCode & "', "
                    tmp = tmp & " jy_ogu = '" & .pGu & "', "
                    tmp = tmp & " jy_owecode = '" & .pWecode & "', "

                    tmp = tmp & " jy_oilto = " & .pIlto & ", "
                    tmp = tmp & " jy_ohaesu = " & .pHaesu & ", "
                    tmp = tmp & " jy_ochongto = " & .pChongto & ", "

                    tmp = tmp & " jy_oyongbup = '" & SqlEsc(.pYongbup) & "', "
                    tmp = tmp & " jy_ochim = '" & .pChim & "', "
                    tmp = tmp & " jy_ohyul1 = '" & .pHyul1 & "', "
                    tmp = tmp & " jy_ohyul2 = '" & .pHyul2 & "', "
                    tmp = tmp & " jy_ohyul3 = '" & .pHyul3 & "', "
                    tmp = tmp & " jy_osimya = '" & .pSimya & "', "

                    tmp = tmp & " jy_ogonghyu = '" & .pGonghyu & "', "

                    tmp = tmp & " jy_ostat = '" & .pStat & "', "
                    tmp = tmp & " jy_ogschk = '" & .pGsChk & "', "
                    tmp = tmp & " jy_oextendcode = '" & .pExtendcode & "', "
                    tmp = tmp & " jy_ochamgo = '" & .pChamgo & "', "
                    tmp = tmp & " jy_ogiwang = '" & .pGiwang & "', "
                    tmp = tmp & " jy_odpgubun = '" & .pdpGubun & "', "
                    tmp = tmp & " jy_odpcode = '" & .pdpCode & "', "
                    tmp = tmp & " jy_osend = '" & .pSend & "', "

                    ' etc3 is refreshed with the database time on each full Hanbang update, in the
                    ' 14-character form used for history seeding.
                    tmp = tmp & " jy_etc3 = DATE_FORMAT(now(),'%Y%m%d%H%i%s'), "

                    tmp = tmp & " jy_upuser = '" & mUsrR.ID & "', "
                    tmp = tmp & " jy_upsign = " & EMRSignAuto & ", "
                    tmp = tmp & " jy_upcert = '" & ojyR.upCert & "', "
                    If callFromByEntry = True And PickUpActing = True Then '약속처방 화면에서 체크후 처방복사일 경우 보험구분 변경
                        tmp = tmp & " jy_bs = '" & .Bs & "', "
                        If Val(ojyR.Bs) > 0 Then
                            tmp = tmp & " jy_changeorder = '0', "
                            tmp = tmp & " jy_etc15 = '0', "
                        End If
                        tmp = tmp & " jy_etc5 = '" & .puUser & vbTab & .puDate & "', "
                        tmp = tmp & " jy_etc2 = '" & .Jy5 & "', "
                    End If

                    ' The doc stamp is applied only when PJINCHAL is non-blank and the stored
                    ' docDate or docUser is still blank.
                    If Trim(PJINCHAL) <> "" Then
                        If Trim(.docDate) = "" Then
                            tmp = tmp & " jy_docdate = DATE_FORMAT(now(),'%Y%m%d%H%i%s'), "
                        End If

                        If Trim(.docUser) = "" Then
                            tmp = tmp & " jy_docuser = '" & .docUser & "', "
                            tmp = tmp & " jy_docsign = " & EMRDocSignAuto & ", "
                        End If
                    End If

                    tmp = tmp & " jy_jrauto = " & ojrR.Auto & ", "
                    tmp = tmp & " jy_weibgu = '" & ojrR.Weibgu & "', "
                    tmp = tmp & " jy_jinchal = '" & ojrR.Jinchal & "', "

                    tmp = tmp & " jy_dup = " & .Dup & ", "

                    tmp = tmp & " jy_mcauto = " & .mcAuto & ", "
                    tmp = tmp & " jy_yscode = '" & .ysCode & "', "
                    tmp = tmp & " jy_myung = '" & SqlEsc(.Myung) & "', "
                    tmp = tmp & " jy_basis = '" & .Basis & "', "
                    tmp = tmp & " jy_secode = '" & .seCode & "', "
                    tmp = tmp & " jy_gu = '" & .Gu & "', "
                    tmp = tmp & " jy_wecode = '" & .Wecode & "', "
                    tmp = tmp & " jy_hcode = '" & .hCode & "', "
                    tmp = tmp & " jy_mcode = '" & .mCode & "', "
                    tmp = tmp & " jy_danga = " & .Danga & ", "
                    tmp = tmp & " jy_jumsu = '" & .Jumsu & "', "

                    tmp = tmp & " jy_ilto = " & .Ilto & ", "
                    tmp = tmp & " jy_haesu = " & .Haesu & ", "
                    tmp = tmp & " jy_chongto = " & .Chongto & ", "
                    tmp = tmp & " jy_htoyak = " & .Htoyak & ", "

                    tmp = tmp & " jy_yongbup = '" & SqlEsc(.Yongbup) & "', "
                    tmp = tmp & " jy_chim = '" & .Chim & "', "
                    tmp = tmp & " jy_hyul1 = '" & .Hyul1 & "', "
                    tmp = tmp & " jy_hyul2 = '" & .Hyul2 & "', "
                    tmp = tmp & " jy_hyul3 = '" & .Hyul3 & "', "
                    tmp = tmp & " jy_simya = '" & .Simya & "', "

                    tmp = tmp & " jy_extendcode = '" & .Extendcode & "', "

                    tmp = tmp & " jy_gyobu = " & .Gyobu & ", "
                    tmp = tmp & " jy_kumak = " & .Kumak & ", "
                    tmp = tmp & " jy_gumymd = '" & .Gumsaymd & "', "
                    tmp = tmp & " jy_giwang = '" & .Giwang & "', "
                    tmp = tmp & " jy_dpgubun = '" & .dpGubun & "', "
                    tmp = tmp & " jy_dpcode = '" & .dpCode & "', "
                    tmp = tmp & " jy_sutakkiho = '" & .SutakKiho & "', "

                    tmp = tmp & " jy_send = '" & .Send & "', "

                    tmp = tmp & " jy_bcode = '" & .bCode & "', "
                    tmp = tmp & " jy_jcode = '" & .jCode & "', "
                    tmp = tmp & " jy_bubcode = '" & .buBCode & "', "
                    tmp = tmp & " jy_chamgo = '" & .Chamgo & "', "

                    tmp = tmp & " jy_dilto = " & .dIlto & ", "
                    tmp = tmp & " jy_ybchasu = '" & .ybChasu & "', "

                    ' etc2 keeps its first stamp; it is set here only while Jy5 is blank.
                    If Trim(.Jy5) = "" Then
                        tmp = tmp & " jy_etc2 = DATE_FORMAT(now(),'%Y%m%d%H%i%s'), "
                    End If

                    If Right(proGubun, 4) = "수납등록" Or Right(proGubun, 4) = "처방등록" Then
                        If Trim(mUsrR.Part) = "9" Then
                            tmp = tmp & " jy_gschk = '" & .gsChk & "', "
                        End If
                    End If

                    ' Hanbang rows keep only Jy7 in etc4, matching the Hanbang form of
                    ' jyTableInsert.
                    tmp = tmp & " jy_etc4 = '" & .Jy7 & "', "
                    tmp = tmp & " jy_changeorder = '" & .ChangeOrder & "', "
                    tmp = tmp & " jy_notpulv = '" & .NotPulv & "', "
                    tmp = tmp & " jy_onotpulv = '" & .pNotPulv & "', "
                    tmp = tmp & " jy_etc22 = '" & SqlEsc(.OrderListStr) & "', "

                    tmp = tmp & " jy_etc23 = '" & .JunyongMyung & "', "  '향후 주처방이 유닛코드일 경우 실제약품명(현재 OEP 입력시만 있음)

                    tmp = tmp & " jy_etc25 = '" & .gubun & "', "
                    tmp = tmp & " jy_etc28 = '" & ojyR.ReIn & "', "

                    ' The last SET item has no comma, and the same three-part WHERE key follows.
                    tmp = tmp & " jy_jgubun = '" & ojyR.JGubun & "' "
                    tmp = tmp & " WHERE jy_auto = " & .OldJyAuto & " "
                    tmp = tmp & " AND jy_chart = '" & ojrR.Chart & "' "
                    tmp = tmp & " AND jy_ymd = '" & ojrR.Ymd & "' "

                    Call My_EXECUTE(myCon, tmp, s_dbName & ojrR.Saup)

                    ' This call passes True where the non-Hanbang branch passes False, and it is
                    ' likewise skipped when callFromEntry is set.
                    If callFromEntry = False Then
                        Call syTableInsert(
                            DBNAME, ojrR, ojyR,
                            syTbl, o.Invoke(), proGubun, PJINCHAL,
                            EMRSignAuto, EMRDocSignAuto, mUsrR.ID,
                            True, ""
                        )
                    End If
                Else
                    ' Narrow Hanbang update: compared with the narrow non-Hanbang form, it also
                    ' omits changeymd, gschk, durnumber, etc13, orderday, orderchongto and
                    ' tewonyak.
                    tmp = " UPDATE " & jyTbl & " SET "

                    If callFromByEntry = True And PickUpActing = True Then '약속처방 화면에서 체크후 처방복사일 경우 보험구분 변경
                        tmp = tmp & " jy_bs = '" & .Bs & "', "
                        If Val(ojyR.Bs) > 0 Then
                            tmp = tmp & " jy_changeorder = '0', "
                            tmp = tmp & " jy_etc15 = '0', "
                        End If
                        tmp = tmp & " jy_etc5 = '" & .puUser & vbTab & .puDate & "', "
                        tmp = tmp & " jy_etc2 = '" & .Jy5 & "', "
                    End If
                    tmp = tmp & " jy_milto = " & .mIlto & ", "
                    tmp = tmp & " jy_etc8 = '" & .Etc8 & "', "
                    tmp = tmp & " jy_etc9 = '" & .Etc9 & "', "
                    tmp = tmp & " jy_etc10 = '" & .Etc10 & "', "

                    tmp = tmp & " jy_jrauto = " & ojrR.Auto & ", "
                    tmp = tmp & " jy_weibgu = '" & ojrR.Weibgu & "', "
                    tmp = tmp & " jy_jinchal = '" & ojrR.Jinchal & "', "
                    tmp = tmp & " jy_dup = " & ojyR.Dup & ", "
                    tmp = tmp & " jy_myung = '" & SqlEsc(ojyR.Myung) & "', "

                    tmp = tmp & " jy_changeorder = '" & ojyR.ChangeOrder & "', "
                    tmp = tmp & " jy_notpulv = '" & .NotPulv & "' "
                    tmp = tmp & " WHERE jy_auto = " & .OldJyAuto & " "
                    tmp = tmp & " AND jy_chart = '" & ojrR.Chart & "' "
                    tmp = tmp & " AND jy_ymd = '" & ojrR.Ymd & "' "

                    Call My_EXECUTE(myCon, tmp, s_dbName & ojrR.Saup)
                End If
            End If

            ' The PICKUP tab also updates the matching ch row. That update runs against
            ' WSREC.DBDir rather than DBNAME & ojrR.Saup.
            If JdTabTag = "PICKUP" Then
                ' Replace changes every "jy" in the table name to "ch", or to "hch" for Hanbang.
                ' For example, "jyabc" becomes "chabc" or "hchabc".
                Dim chTbl As String = Replace(jyTbl, "jy", IIf(Hanbang = True, "h", "") & "ch")
                ' The ch update runs only if the derived table exists in WSREC.DBDir.
                If TableManagement.Instance.Exists(modCommon.WSREC.DBDir, chTbl) Then
                    tmp = " UPDATE " & chTbl & " SET "
                    ' Copies Bs into ch_etc3 for the ch row that matches OldJyAuto, chart and
                    ' ysCode.
                    tmp = tmp & " ch_etc3 = '" & ojyR.Bs & "' "
                    tmp = tmp & String.Format(" WHERE ch_jyauto = {0}", ojyR.OldJyAuto)
                    tmp = tmp & " AND ch_chart = '" & ojrR.Chart & "' "
                    tmp = tmp & " AND ch_yscode = '" & ojyR.ysCode & "' "
                    Call My_EXECUTE(myCon, tmp, modCommon.WSREC.DBDir)
                End If
            End If

        End With
    End Sub

End Module
