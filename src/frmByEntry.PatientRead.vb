' wjRead loads one joined wj/bh row for a chart and copies its fields into the shared
' AccidentRecord, normalizing several of them along the way. It returns "" when every check
' passes. It returns a message starting with "N" when no row exists, and one starting with "Y"
' when a row was loaded but a check failed. SutakJungji picks a ys_code from the WKSREC setup and
' WSREC.CityYn and stores that code's ys_jungji in the shared JungjiCode. Both methods query
' through My_SELECT on myCon and WSREC.DBDir.
Imports ComPublic
Imports pelnodexModCommon.modCommon
Imports MySql.Data.MySqlClient

Partial Public Class frmByEntry
    Inherits DevComponents.DotNetBar.OfficeForm
    Implements IPublicMain
    Implements IPublicMainBy
    Implements IByEntry


    ''' <summary>
    ''' Chymd, when not blank, replaces Ymd as the date cutoff for the first query, but the final
    ''' check still compares the loaded bh_chymd against Ymd.
    ''' </summary>
    Public Function wjRead(Chart As String, Yuhyung As String, Ymd As String, Optional Chymd As String = "") As String
        Dim dt As New DataTable

        Dim wsSql As String
        Dim tmpBuse As String = ""

        wsSql = ""
        ' The second argument to Decryptsql repeats the column name, which matches the names
        ' "wj_jumin" and "bh_pibojumin" that are later read from the row.
        wsSql = wsSql & vbLf & "SELECT wj_suname, " & Decryptsql("wj_jumin", "wj_jumin") & ", wj_tel, wj_post, wj_bunji, wj_gongje, wj_fymd, wj_lymd, wj_chamgo, wj_kwamok"
        wsSql = wsSql & vbLf & "     , wj_jinchal, wj_xray, wj_ibdc, wj_wedc, wj_mansung, wj_hptel, wj_email, wj_etc1, wj_etc2, wj_etc3, bh_chymd, bh_yuhyung, bh_saupkiho"
        wsSql = wsSql & vbLf & "     , bh_kwange, bh_piboname, " & Decryptsql("bh_pibojumin", "bh_pibojumin") & ", bh_jungno, bh_yuhyung, bh_jongbl, bh_upchemyung, bh_sagoymd"
        wsSql = wsSql & vbLf & "     , bh_sungkiho, bh_okymd, wj_birthday, wj_etc3, wj_etc6, wj_etc7, wj_etc8, wj_hanbang, wj_ptseq, wj_juso, wj_etc11, wj_enctype, bh_enctype"
        wsSql = wsSql & vbLf & "     , wj_rtf"
        wsSql = wsSql & vbLf & "FROM wj, bh "
        wsSql = wsSql & vbLf & "WHERE wj_chart = bh_chart "
        ' Appending "" turns a Nothing argument into an empty string before escaping.
        wsSql = wsSql & vbLf & "  AND bh_chart = '" & MySqlHelper.EscapeString(Chart & "") & "' "
        If Trim(Chymd) <> "" Then
            wsSql = wsSql & vbLf & "  AND bh_chymd <= '" & MySqlHelper.EscapeString(Chymd & "") & "' "
        Else
            wsSql = wsSql & vbLf & "  AND bh_chymd <= '" & MySqlHelper.EscapeString(Ymd & "") & "' "
        End If
        If Trim(Yuhyung) <> "" Then
            wsSql = wsSql & vbLf & "  AND bh_yuhyung = '" & MySqlHelper.EscapeString(Yuhyung & "") & "'  "
        End If
        ' With the cutoff, DESC order and LIMIT 1, the first query picks the newest bh row for the
        ' chart that is not later than the cutoff and, if given, has that Yuhyung.
        wsSql = wsSql & vbLf & "ORDER BY bh_chymd DESC "
        wsSql = wsSql & vbLf & "LIMIT 1 "
        dt = My_SELECT(myCon, wsSql, WSREC.DBDir)

        ' The fallback drops both the date cutoff and the Yuhyung filter. A chart whose only bh
        ' rows are later than the cutoff still loads here, and that case is then reported by the
        ' Chymd > Ymd check at the end.
        If dt.Rows.Count = 0 Then
            dt = Nothing
            wsSql = ""
            wsSql = wsSql & vbLf & "SELECT wj_suname, " & Decryptsql("wj_jumin", "wj_jumin") & ", wj_tel, wj_post, wj_bunji, wj_gongje, wj_fymd, wj_lymd, wj_chamgo, wj_kwamok, wj_jinchal"
            wsSql = wsSql & vbLf & "     , wj_xray, wj_ibdc, wj_wedc, wj_mansung, wj_hptel, wj_email, wj_etc1, wj_etc2, wj_etc3, bh_chymd, bh_yuhyung, bh_saupkiho, bh_kwange, bh_piboname"
            wsSql = wsSql & vbLf & "     , " & Decryptsql("bh_pibojumin", "bh_pibojumin") & ", bh_jungno, bh_yuhyung, bh_jongbl, bh_upchemyung, bh_sagoymd, bh_sungkiho, bh_okymd, wj_birthday"
            wsSql = wsSql & vbLf & "     , wj_etc3, wj_etc6, wj_etc7, wj_etc8, wj_hanbang, wj_ptseq, wj_juso, wj_etc11, wj_enctype, bh_enctype, wj_rtf "
            wsSql = wsSql & vbLf & "FROM wj, bh "
            wsSql = wsSql & vbLf & "WHERE wj_chart = bh_chart "
            wsSql = wsSql & vbLf & "AND bh_chart = '" & MySqlHelper.EscapeString(Chart & "") & "' "
            wsSql = wsSql & vbLf & "ORDER BY  bh_chymd DESC "
            wsSql = wsSql & vbLf & "LIMIT 1 "
            dt = My_SELECT(myCon, wsSql, WSREC.DBDir)
            If dt.Rows.Count = 0 Then
                dt = Nothing
                ' When no row exists, AccidentRecord is left untouched.
                Return "N 인적사항이 없습니다. 확인하세요. "
            End If
            Yuhyung = Trim(dt.Rows(0)("bh_yuhyung") & "")
        End If
        AccidentRecord.Chart = Chart
        AccidentRecord.Suname = Trim(dt.Rows(0)("wj_suname") & "")
        ' The value is decrypted according to the row's own wj_enctype.
        AccidentRecord.Jumin = DecryptValue(Trim(dt.Rows(0)("wj_jumin") & ""), Trim(dt.Rows(0)("wj_enctype") & ""))
        AccidentRecord.Gonjeno = Trim(dt.Rows(0)("wj_gongje") & "")
        AccidentRecord.Chamgo = Trim(dt.Rows(0)("wj_chamgo") & "")
        AccidentRecord.Rtf = Trim(dt.Rows(0)("wj_rtf") & "")
        AccidentRecord.Yuhyung = Trim(dt.Rows(0)("bh_yuhyung") & "")
        AccidentRecord.SaupKiho = Trim(dt.Rows(0)("bh_saupkiho") & "")
        ' tmpBuse starts empty and is passed here. The code below treats a positive numeric
        ' tmpBuse as a default for IbDc and WeDc.
        AccidentRecord.Saupmyung = SaupkihoNameSeek(myCon, AccidentRecord.SaupKiho, tmpBuse)

        AccidentRecord.Tel = Trim(dt.Rows(0)("wj_tel") & "")
        AccidentRecord.Post = Trim(dt.Rows(0)("wj_post") & "")
        AccidentRecord.Bunji = Trim(dt.Rows(0)("wj_bunji") & "")

        AccidentRecord.Fymd = Trim(dt.Rows(0)("wj_fymd") & "")
        AccidentRecord.Lymd = Trim(dt.Rows(0)("wj_lymd") & "")
        AccidentRecord.Jinchal = Trim(dt.Rows(0)("wj_jinchal") & "")

        AccidentRecord.Xray = Trim(dt.Rows(0)("wj_xray") & "")
        AccidentRecord.IbDc = Trim(dt.Rows(0)("wj_ibdc") & "")
        AccidentRecord.WeDc = Trim(dt.Rows(0)("wj_wedc") & "")

        ' A numeric IbDc becomes a whole number capped at 100, and a blank or non-numeric value
        ' becomes 0. For example, "150" gives 100 and "abc" gives 0.
        If Trim(AccidentRecord.IbDc) <> "" And IsNumeric(AccidentRecord.IbDc) = True Then
            AccidentRecord.IbDc = CType(AccidentRecord.IbDc, Integer)
            If CType(AccidentRecord.IbDc, Integer) > 100 Then AccidentRecord.IbDc = 100
        Else
            AccidentRecord.IbDc = 0
        End If

        If Trim(AccidentRecord.WeDc) <> "" And IsNumeric(AccidentRecord.WeDc) = True Then
            AccidentRecord.WeDc = CType(AccidentRecord.WeDc, Integer)
            If CType(AccidentRecord.WeDc, Integer) > 100 Then AccidentRecord.WeDc = 100
        Else
            AccidentRecord.WeDc = 0
        End If
        ' Each of IbDc and WeDc that is still "0" after normalization takes tmpBuse. For example,
        ' IbDc "0" with tmpBuse "30" becomes "30", while IbDc "20" stays "20".
        If Val(tmpBuse) > 0 Then
            If Trim(AccidentRecord.IbDc) = "0" Then AccidentRecord.IbDc = tmpBuse
            If Trim(AccidentRecord.WeDc) = "0" Then AccidentRecord.WeDc = tmpBuse
        End If

        AccidentRecord.Wj3 = Trim(dt.Rows(0)("wj_etc1") & "")

        AccidentRecord.Mansung = Trim(dt.Rows(0)("wj_mansung") & "")
        ' Any Mansung other than "0" to "3", including blank, becomes "1".
        If Not (Trim(AccidentRecord.Mansung) = "0" Or Trim(AccidentRecord.Mansung) = "1" Or Trim(AccidentRecord.Mansung) = "2" Or Trim(AccidentRecord.Mansung) = "3") Then
            AccidentRecord.Mansung = "1"
        End If

        AccidentRecord.Kwamok = Trim(dt.Rows(0)("wj_kwamok") & "")

        AccidentRecord.Chymd = Trim(dt.Rows(0)("bh_chymd") & "")

        AccidentRecord.Kwange = Trim(dt.Rows(0)("bh_kwange") & "")
        AccidentRecord.Piboname = Trim(dt.Rows(0)("bh_piboname") & "")
        AccidentRecord.Pibojumin = DecryptValue(Trim(dt.Rows(0)("bh_pibojumin") & ""), Trim(dt.Rows(0)("bh_enctype") & ""))
        AccidentRecord.Jungno = Trim(dt.Rows(0)("bh_jungno") & "")
        AccidentRecord.Jongbl = dt.Rows(0)("bh_jongbl")
        AccidentRecord.Upchemyung = Trim(dt.Rows(0)("bh_upchemyung") & "")
        AccidentRecord.Sagoymd = Trim(dt.Rows(0)("bh_sagoymd") & "")
        AccidentRecord.Sungkiho = Trim(dt.Rows(0)("bh_sungkiho") & "")
        AccidentRecord.Okymd = Trim(dt.Rows(0)("bh_okymd") & "")

        AccidentRecord.Wj4 = Trim(dt.Rows(0)("wj_hptel") & "")

        AccidentRecord.BirthDay = Trim(dt.Rows(0)("wj_birthday") & "")
        AccidentRecord.Wj9 = Trim(dt.Rows(0)("wj_etc3") & "")
        AccidentRecord.Wj10 = Trim(dt.Rows(0)("wj_etc6") & "")
        AccidentRecord.Wj11 = Trim(dt.Rows(0)("wj_etc7") & "")

        ' wj_etc8 is split so that its first character goes into Wj12 and the trimmed remainder
        ' goes into Wj13. For example, "S abc" gives "S" and "abc".
        AccidentRecord.Wj12 = Mid(Trim(dt.Rows(0)("wj_etc8") & ""), 1, 1)
        AccidentRecord.Wj13 = Trim(Mid(Trim(dt.Rows(0)("wj_etc8") & ""), 2))
        ' Wj12 is kept only for a single character "1" through "9" or "s"/"S". Anything else,
        ' including an empty or "0" first character, becomes 0.
        If Trim(AccidentRecord.Wj12) < "1" Or Trim(AccidentRecord.Wj12) > "9" Then
            If UCase(AccidentRecord.Wj12) <> "S" Then
                AccidentRecord.Wj12 = 0
            End If
        End If
        ' Only for Yuhyung "05" is SisulKiho set, and it takes the Okymd value.
        If Trim(AccidentRecord.Yuhyung) = "05" Then AccidentRecord.SisulKiho = AccidentRecord.Okymd

        AccidentRecord.Wj14 = Trim(dt.Rows(0)("wj_hanbang") & "")

        AccidentRecord.Wj15 = Trim(dt.Rows(0)("wj_juso") & "")

        AccidentRecord.Wj25 = Trim(dt.Rows(0)("wj_etc11") & "")
        ' Wj25 is kept only when its numeric value lies from 1 to 2. For example, "3" or blank
        ' becomes "0".
        If Val(AccidentRecord.Wj25) < 1 Or Val(AccidentRecord.Wj25) > 2 Then
            AccidentRecord.Wj25 = "0"
        End If

        dt = Nothing

        ' The checks run in this order and the first failure is returned. AccidentRecord stays
        ' filled even when a "Y" message comes back. Yuhyung "04" is exempt from the SaupKiho
        ' check.
        If Trim(AccidentRecord.Yuhyung) = "" Then
            Return "Y 유형이 없습니다. 확인하세요."
        ElseIf Trim(AccidentRecord.Jumin) = "" Then
            Return "Y 주민번호가 없습니다. " & vbCrLf & "주민번호를 확인하세요."
        ElseIf Trim(AccidentRecord.Yuhyung) = "05" And Trim(AccidentRecord.Jongbl) = "" Then
            Return "Y 의료급여 종별이 없습니다. " & vbCrLf & "의료급여 종별을 확인하세요."
        ElseIf Trim(AccidentRecord.Yuhyung) <> "04" And Trim(AccidentRecord.SaupKiho) = "" Then
            Return "Y 사업장기호가 없습니다. " & vbCrLf & "사업장기호를 확인하세요."
        ElseIf Trim(AccidentRecord.Chymd) > Trim(Ymd) Then
            ' This check compares Chymd and Ymd as trimmed strings. The message shows Ymd through
            ' Val and a digit-grouping format pattern.
            Return "Y " & Format(Val(Ymd), "000년 00월 00일") & " 이후에 등록되었습니다. " & vbCrLf & "적용일자를 확인하세요."
        Else
            Return ""
        End If

    End Function

    ''' <summary>
    ''' When HANBANG is True, the sub returns at once, so JungjiCode keeps whatever value it already
    ''' had.
    ''' </summary>
    Public Sub SutakJungji()
        If HANBANG = True Then Exit Sub

        Dim SqlStr As String
        Dim sutakCode As String
        Dim dt As DataTable

        ' A kSetup10 of "M", in either case, selects one of two codes by WSREC.CityYn. Any other
        ' setting uses the third code.
        If UCase(WKSREC(Claim.Saup).kSetup10) = "M" Then
            sutakCode = IIf(WSREC.CityYn, "ZZZ92070", "ZZZ93070")
        Else
            sutakCode = "ZZZ91070"
        End If

        SqlStr = " SELECT ys_jungji FROM ys "
        SqlStr = SqlStr & " WHERE ys_code = '" & sutakCode & "' "

        dt = My_SELECT(myCon, SqlStr, WSREC.DBDir)

        ' A missing ys row and a blank ys_jungji both leave JungjiCode as "99999999".
        If dt.Rows.Count = 0 Then
            JungjiCode = "99999999"
        Else
            JungjiCode = Trim(dt.Rows(0)("ys_jungji") & "")
            If Trim(JungjiCode) = "" Then JungjiCode = "99999999"
        End If

        dt = Nothing
    End Sub

End Class
