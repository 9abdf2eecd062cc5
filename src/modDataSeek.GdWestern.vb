Imports ComPublic.clsMain
Imports pelnodexModCommon.modCommon
Imports pelnodexVarSetup.clsVarSetup
Imports pelnodexModComRecord.modComRecord
Imports pelnodexCalculateStructure.clsCalculateStructure
Imports pelnodexModels.ModEMRByEntry
Imports pelnodexModComSpread.modComSpread
Imports pelnodexRefInterface.modRefInterface
Imports pelnodexControls

Partial Module modDataSeek

    ''' <summary>
    ''' Walks each order category in a fixed list and reads the live chart rows for that category
    ''' and visit. For each distinct gdauto/sebugubun pair it builds a gdRecord, then either inserts
    ''' it or merges it into the matching row of the per-category gd table. It keeps chartex, lab
    ''' interface and summary data in step along the way. ojrR is both input and output: its visit
    ''' keys drive every query, and its Jr16 to Jr20 flags record which of categories 01 to 05 had
    ''' rows for the final jd update.
    ''' </summary>
    Private Sub gdSave_Yangbang(mUsrR As userRecord, itR As ittRecord,
                                ojrR As jrRecord, Ymd As String, chTbl As String, birth As String,
                                tewonDay As Boolean, bsCode As String, laTbl As String, saveGubun As Integer, JINSU As Boolean)
        Dim SQL As String
        Dim dt As DataTable

        ' Hold the existing row's gd_chk, gd_okchk and gd_jupchk values. They are reloaded
        ' whenever a matching gd row is found, so GdUpdate only ever sees the values of the
        ' current row.
        Dim tmp01 As String = Nothing
        Dim tmp02 As String = Nothing
        Dim tmp05 As String = Nothing

        ' Filled only when category 01 has rows. It is declared outside the loop, so the split
        ' order codes from 01 are still passed to GdReplace and GdUpdate for every later category
        ' in the same call.
        Dim codeGubun() As String = New String(0) {}

        ' Reset all five category flags first. Each becomes "1" below only if its category returns
        ' at least one chart row, so a category with no rows leaves "0" for the jd update.
        ojrR.Jr16 = "0"
        ojrR.Jr17 = "0"
        ojrR.Jr18 = "0"
        ojrR.Jr19 = "0"
        ojrR.Jr20 = "0"

        ' Categories run in this order, and 01 comes first, so codeGubun is filled before the
        ' later categories use it.
        For Each i As Integer In {1, 2, 3, 4, 5, 9, 20, 22, 23}
            Dim gdUpdateExec As Boolean = False
            ' Two-digit code: 9 becomes "09" and the target table "gd09", while 20 stays "20".
            Dim Gubun As String = Format(i, "00")

            Dim gdTbl As String = "gd" & Gubun
            ' Each category is bracketed by gdFirstEndUpdate. True runs before any row is written;
            ' False runs after all rows and before GdChkUpdate.
            Call gdFirstEndUpdate(True, gdTbl, Gubun, ojrR, False)

            ' Category 09 is read from breport rather than from the chart table passed in chTbl.
            ' Both queries skip rows whose dc flag is '1' and return one row per distinct
            ' gdauto/sebugubun pair.
            If Gubun = "09" Then
                SQL = String.Format("SELECT DISTINCT bre_gdauto AS gdauto, bre_sebugubun AS sebugubun
                            FROM breport 
                            WHERE bre_jrauto = {0} 
                              AND bre_chart = '{1}'
                              AND bre_ymd = '{2}' 
                              AND bre_gubun = '{3}' 
                              AND bre_dc <> '1' ", ojrR.Auto, ojrR.Chart, ojrR.Ymd, Gubun)
                SQL += vbLf & "ORDER BY bre_gubun ASC, bre_sebugubun ASC, bre_gdauto ASC "
                dt = My_SELECT(myCon, SQL, WSREC.DBDir)
            Else
                ' Only in this case is ch_sutakchk selected as chjupchk. The per-row jupChk below
                ' tests the same three conditions, so it never reads a column the query did not
                ' return.
                If Gubun = "05" And WSREC.SanjaeYn And UCase(WSREC.Setup183) = "Y" Then
                    SQL = String.Format(" SELECT DISTINCT ch_gdauto AS gdauto, ch_sebugubun AS sebugubun, ch_sutakchk AS chjupchk
                                   FROM {0} ", chTbl)
                Else
                    SQL = String.Format(" SELECT DISTINCT ch_gdauto As gdauto, ch_sebugubun AS sebugubun
                                   FROM {0} ", chTbl)
                End If

                SQL += String.Format(" WHERE ch_jrauto = {0} 
                                AND ch_chart = '{1}' 
                                AND ch_ymd = '{2}' 
                                AND ch_gubun = '{3}' 
                                AND ch_dc <> '1' ", ojrR.Auto, ojrR.Chart, ojrR.Ymd, Gubun)
                SQL += "ORDER BY ch_gubun ASC, ch_sebugubun ASC, ch_gdauto ASC "
                dt = My_SELECT(myCon, SQL, WSREC.DBDir)
            End If

            ' With no chart rows the category's flag stays "0" and no gd row is touched, but
            ' gdFirstEndUpdate and GdChkUpdate still run for it.
            If dt.Rows.Count > 0 Then
                Select Case Trim(Gubun)
                    Case "01"
                        ojrR.Jr16 = "1"

                        ' The order codes are split on "/" into codeGubun, for use by the save
                        ' calls of this and later categories.
                        Dim orderGubun As String = gd01_OrderGubun(ojrR.Saup, ojrR.Chart, ojrR.Yuhyung, ojrR.Weibgu, ojrR.Jinchal, ojrR.Ymd, Gubun)
                        codeGubun = orderGubun.Split(CChar(""), CChar("/"))
                    Case "02"
                        ojrR.Jr17 = "1"
                    Case "03"
                        ojrR.Jr18 = "1"
                    Case "04"
                        ojrR.Jr19 = "1"
                    Case "05"
                        ojrR.Jr20 = "1"
                End Select

                For Each row As DataRow In dt.Rows
                    Dim gdR As New gdRecord
                    Dim GdAuto As Integer = CInt(row("gdAuto"))
                    Dim sebuGubun As String = Trim(row("SebuGubun") & "")
                    ' Row-level receipt flag from the chart table, "0" unless the sanjae condition
                    ' holds. It is separate from gdR.jupChk, which is set by category further
                    ' down.
                    Dim jupChk As String = If(Gubun = "05" And WSREC.SanjaeYn And UCase(WSREC.Setup183) = "Y", Trim(row("chJupchk") & ""), "0")

                    gdR.jrAuto = ojrR.Auto
                    gdR.Saup = ojrR.Saup
                    gdR.Weibgu = ojrR.Weibgu
                    gdR.Chart = ojrR.Chart
                    gdR.Yuhyung = ojrR.Yuhyung
                    gdR.Jinchal = ojrR.Jinchal
                    ' Time is stamped as hours and minutes, so 14:05 gives "1405".
                    gdR.Time = Format(Date.Now, "HHmm")
                    gdR.Ymd = Ymd
                    gdR.Gubun = Gubun
                    gdR.sebuGubun = sebuGubun
                    gdR.Chk = "0"
                    gdR.jupChk = "0"
                    gdR.Suname = ojrR.Suname
                    gdR.Jumin = ojrR.Jumin
                    gdR.birthDay = birth
                    gdR.Sex = ojrR.Sex
                    gdR.Nai = CStr(ojrR.Age)
                    gdR.bsCode = bsCode
                    ' Marks the record as emergency when the visit's Yewe is "11" or the current
                    ' user's Bu is "10".
                    gdR.erChk = If(ojrR.Yewe = "11" Or mUsrR.Bu = "10", "1", "0")
                    gdR.spChk = ojrR.Stat
                    gdR.snChk = "0"

                    ' teChk is derived only when Weibgu is "1", and the tests run in order. It is
                    ' "1" for category 01 on a tewonDay, "2" when the date equals itR.Ibymd, "3"
                    ' when itR.Gubun is "2" and the date equals itR.Teymd, and otherwise "0". For
                    ' example, a category 02 row dated on Ibymd gets "2" even when tewonDay is
                    ' True.
                    If ojrR.Weibgu = "1" Then
                        If gdR.Gubun = "01" And tewonDay Then
                            gdR.teChk = "1"
                        ElseIf Ymd = itR.Ibymd Then
                            gdR.teChk = "2"
                        ElseIf itR.Gubun = "2" And Ymd = itR.Teymd Then
                            gdR.teChk = "3"
                        Else
                            gdR.teChk = "0"
                        End If
                    Else
                        gdR.teChk = "0"
                    End If

                    gdR.okChk = "0"
                    gdR.jinryoChk = "0"
                    gdR.Username = mUsrR.ID
                    ' Etc1 is "0" only when Setup206 is "Y" and Setup177 is "P"; otherwise it is
                    ' an empty string.
                    gdR.Etc1 = If((UCase(WSREC.Setup206) = "Y") And (Trim(WSREC.Setup177) = "P"), "0", "")
                    gdR.Dc = "0"

                    ' Receipt is stamped with date, time and user for every category except 03 and
                    ' 20, and for 05 only when SanjaeYn is off. Those exceptions keep gdR.jupChk
                    ' at "0".
                    Select Case gdR.Gubun
                        Case "05"
                            If WSREC.SanjaeYn = False Then
                                gdR.jupChk = "1"
                                gdR.Jupymd = Ymd
                                gdR.jupTime = Format(Date.Now, "HHmm")
                                gdR.jUsername = mUsrR.ID
                            End If
                        Case "20"
                            gdR.jupChk = "0"
                        Case Else
                            If Trim(gdR.Gubun) <> "03" Then
                                gdR.jupChk = "1"
                                gdR.Jupymd = Ymd
                                gdR.jupTime = Format(Date.Now, "HHmm")
                                gdR.jUsername = mUsrR.ID
                            End If
                    End Select

                    ' Etc12 is filled from eiAutoSeek by chart and date only when the 검진실 option
                    ' is enabled; otherwise it is left unset here.
                    If BaseListR.검진실.검진사용 Then
                        gdR.Etc12 = CStr(eiAutoSeek(gdR.Chart, gdR.Ymd))
                    End If

                    ' A gdauto of zero or less on the chart row means it is not yet linked to a gd
                    ' row. This decides below whether an existing gd row is merged or simply
                    ' updated.
                    Dim gdAdd As Boolean = (GdAuto <= 0)

                    ' Look for a live gd row with the same saup, weibgu, chart, yuhyung, date,
                    ' category and sub-category. Jinchal joins the key only under the
                    ' kSetup10/kSetup28 settings of that saup.
                    SQL = String.Format("SELECT gd_auto, gd_chamgo, gd_chk, gd_okchk, gd_jupchk, gd_etc10
                                  FROM {0}
                                WHERE gd_saup = '{1}' 
                                  AND gd_weibgu = '{2}' 
                                  AND gd_chart = '{3}' 
                                  AND gd_yuhyung = '{4}' 
                                  AND gd_ymd = '{5}' 
                                  AND gd_gubun = '{6}' 
                                  AND gd_sebugubun = '{7}' 
                                  AND gd_dc <> '1' ", gdTbl, ojrR.Saup, ojrR.Weibgu, ojrR.Chart, ojrR.Yuhyung, gdR.Ymd, gdR.Gubun, gdR.sebuGubun)
                    ' WKSREC is indexed by the numeric value of ojrR.Saup, so Saup must convert
                    ' with CInt.
                    If UCase(Trim(WKSREC(CInt(ojrR.Saup)).kSetup10)) = "M" Or UCase(Trim(WKSREC(CInt(ojrR.Saup)).kSetup28)) = "Y" Then
                        SQL += String.Format(" AND gd_jinchal = '{0}' ", ojrR.Jinchal)
                    End If

                    Dim gdTable As DataTable = My_SELECT(myCon, SQL, WSREC.DBDir)
                    ' No matching gd row exists. With saveGubun 3 the row goes through
                    ' gdSave_Yangbang_IbwonSave; any other value inserts it via GdReplace, whose
                    ' result becomes gdR.Auto for the chartex, interface and lab-code steps.
                    If gdTable.Rows.Count = 0 Then
                        If saveGubun = 3 Then
                            Call gdSave_Yangbang_IbwonSave(gdTbl, chTbl, laTbl, Gubun, ojrR, gdR, gdUpdateExec, codeGubun, jupChk, gdAdd)
                        Else
                            gdR.Auto = GdReplace(gdTbl, Gubun, codeGubun, gdR, ojrR)

                            'chartex 자료 처리
                            Call ChUpdate(chTbl, Gubun, jupChk, gdR, ojrR)

                            If gdR.Gubun = "03" Then
                                '혈액검사일경우 인터페이스 처리
                                Call InterfaceUpdate(gdR, 0, laTbl)
                            End If
                        End If
                    Else
                        ' Only the first matching row is used, and its gd_auto becomes gdR.Auto.
                        With gdTable.Rows(0)
                            gdR.Auto = CDbl(.Item("gd_auto"))

                            tmp01 = Trim(.Item("gd_chk") & "")
                            tmp02 = Trim(.Item("gd_okchk") & "")
                            tmp05 = Trim(.Item("gd_jupchk") & "")

                            gdR.Etc10 = Trim(.Item("gd_etc10") & "") 'Auto Update Check

                            ' An unlinked chart row has met an existing gd row. gdUpdateExec is
                            ' flagged for GdChkUpdate, and the stored statuses are stepped back
                            ' before updating: gd_chk "1" becomes "0" and gd_okchk "2" becomes
                            ' "1".
                            If gdAdd Then
                                '2019-12-12
                                gdUpdateExec = True

                                If Trim(tmp01) = "1" Then tmp01 = "0"
                                If Trim(tmp02) = "2" Then tmp02 = "1"

                                ' Category 03 also steps gd_jupchk from "2" to "1", and category
                                ' 05 under SanjaeYn clears it to "0".
                                Select Case gdR.Gubun
                                    Case "01", "02" '의뢰첫번째사자 사용가능으로
                                        If Trim(tmp02) = "2" Then
                                            tmp02 = "1"
                                        End If
                                        Exit Select
                                    Case "03" '의뢰첫번째사자 의뢰로
                                        If Trim(tmp02) = "2" Then
                                            tmp02 = "1"
                                        End If
                                        If Trim(tmp05) = "2" Then
                                            tmp05 = "1"
                                        End If
                                        Exit Select
                                    Case "05"
                                        If WSREC.SanjaeYn Then
                                            tmp05 = "0"
                                        End If
                                        Exit Select
                                End Select

                                ' Etc10 collapses to "1" when the stored value was "1" or "2", and
                                ' to "0" otherwise; for example, "" becomes "0".
                                gdR.Etc10 = If(gdR.Etc10 = "1" Or gdR.Etc10 = "2", "1", "0")
                                Call GdUpdate(gdTbl, Gubun, tmp01, tmp02, tmp05, codeGubun, gdAdd, 0, gdR, ojrR)

                                '2019-07-25 chartEx Update
                                Call ChUpdate(chTbl, Gubun, jupChk, gdR, ojrR)

                                If Trim(gdR.Gubun) = "03" Then
                                    '2019-09-04 혈액검사일경우 인터페이스 처리
                                    Call InterfaceUpdate(gdR, 0, laTbl)
                                End If
                            Else
                                ' The chart row is already linked. For saveGubun 3, wereGdCheck
                                ' runs first with Weibgu "2" and the current statuses. GdUpdate
                                ' then receives the real saveGubun instead of the 0 used in the
                                ' merge branch.
                                If saveGubun = 3 Then
                                    wereGdCheck(gdTbl, ojrR.Saup, "2", ojrR.Chart, ojrR.Yuhyung, ojrR.Jinchal, ojrR.Ymd, gdR.Gubun, gdR.sebuGubun, jupChk, tmp01, tmp02, tmp05)
                                End If
                                Call GdUpdate(gdTbl, Gubun, tmp01, tmp02, tmp05, codeGubun, gdAdd, saveGubun, gdR, ojrR)

                                'chartEx 자료 처리
                                Call ChUpdate(chTbl, Gubun, jupChk, gdR, ojrR)

                                If Trim(gdR.Gubun) = "03" Then
                                    '혈액검사일경우 인터페이스 처리
                                    Call InterfaceUpdate(gdR, 0, laTbl)
                                End If
                            End If
                        End With
                    End If
                    ' Each lookup table is disposed within its own row iteration, and dt is
                    ' disposed after all its rows.
                    gdTable.Dispose()

                    ' Lab codes are generated per row from gdR.Auto after the gd row is saved, and
                    ' only for category 03.
                    If Gubun = "03" Then
                        '2019-03-21 혈액검사오류검수 Coding
                        laCodeMaking(gdR.Auto)
                    End If
                Next
            End If
            dt.Dispose()

            ' Close the category bracket. GdChkUpdate then receives gdUpdateExec, which is True
            ' only if at least one row of this category took the merge branch.
            Call gdFirstEndUpdate(False, gdTbl, Gubun, ojrR, False)

            'GudangbodyChk 자료처리
            Call GdChkUpdate(Gubun, ojrR.Saup, ojrR.Chart, ojrR.Weibgu, ojrR.Yuhyung, ojrR.Jinchal, ojrR.Ymd, False, gdUpdateExec)
        Next

        ' For Weibgu "2" with JINSU set, the five category flags are written to jd_med, jd_inj,
        ' jd_lab, jd_pt and jd_xray of the matching jd row. For example, rows only in 01 and 03
        ' write "1","0","1","0","0".
        If Trim(ojrR.Weibgu) = "2" And JINSU Then
            '중간금액집계
            SQL = String.Format("UPDATE jd SET 
                      jd_med = '{0}'
                     ,jd_inj = '{1}'
                     ,jd_lab = '{2}'
                     ,jd_pt = '{3}'
                     ,jd_xray = '{4}'
                    WHERE jd_ymd = '{5}'
                      AND jd_chart = '{6}' 
                      AND jd_yuhyung = '{7}' 
                      AND jd_jinchal = '{8}' 
                      AND jd_saup = '{9}' ", ojrR.Jr16, ojrR.Jr17, ojrR.Jr18, ojrR.Jr19, ojrR.Jr20, ojrR.Ymd, ojrR.Chart, ojrR.Yuhyung, ojrR.Jinchal, ojrR.Saup)
            My_EXECUTE(myCon, SQL, WSREC.DBDir)
        End If
    End Sub

    ''' <summary>
    ''' Loads the class by name from pelnodexEMRJiwon.dll through DllReflection and calls
    ''' labCodeMaking on it late-bound, so the method is resolved only at run time.
    ''' </summary>
    Private Sub laCodeMaking(GdAuto As Double)
        Dim runExe As Object = DllReflection("pelnodexEMRJiwon.dll", "clsEMRJiwon")
        runExe.labCodeMaking(GdAuto)
    End Sub

End Module
