' Loads a patient's registration (wj) and insurance (bh) data into the Accident record and reports
' the first problem found. wjRead first takes the newest bh row whose bh_chymd is on or before the
' cut-off date, optionally limited to one type. If there is none, it retries with the chart alone.
' The fields are then copied, decrypted and normalised. The method returns "N ..." when the chart
' has no rows at all, "Y ..." with a message when a required field is blank or the record starts
' after Ymd, and "" otherwise.
Imports pelnodexModCommon.modCommon
Imports DevComponents.DotNetBar.Controls
Partial Public Class frmEMRByEntry

    ''' <summary>
    ''' Nothing becomes "" before MySqlHelper.EscapeString, so each value put between quotes in the
    ''' queries below goes through MySQL string escaping.
    ''' </summary>
    Private Shared Function SqlEscape(value As String) As String
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(value, ""))
    End Function

    ''' <summary>
    ''' A non-blank Chymd replaces Ymd as the bh_chymd cut-off. Ymd is still the date checked
    ''' against Accident.Chymd at the end.
    ''' </summary>
    Public Function wjRead(Chart As String, Yuhyung As String, Ymd As String, Optional ByVal Chymd As String = "") As String

        Dim tRd As DataTable = Nothing
        Dim SQLs As String = ""
        Dim TterC As String = ""

        SQLs = "SELECT wj_suname, " + Decryptsql("wj_jumin", "wj_jumin") + ", wj_tel, wj_post, wj_bunji, wj_gongje, wj_fymd, wj_lymd, wj_chamgo, wj_kwamok, "
        SQLs = SQLs + " wj_jinchal, wj_xray, wj_ibdc, wj_wedc, wj_mansung, wj_hptel, wj_email, wj_etc1, wj_etc2, wj_etc3, bh_chymd, bh_yuhyung, bh_saupkiho, "
        SQLs = SQLs + " bh_kwange, bh_piboname, " + Decryptsql("bh_pibojumin", "bh_pibojumin") + ", bh_jungno, bh_yuhyung, bh_jongbl, bh_upchemyung, bh_sagoymd, "
        SQLs = SQLs + " bh_sungkiho, bh_okymd, wj_birthday, wj_etc3, wj_etc6, wj_etc7, wj_etc8, wj_hanbang, wj_ptseq, wj_juso, wj_etc11, wj_enctype, bh_enctype, "
        SQLs = SQLs + " wj_rtf"
        SQLs = SQLs + " FROM wj, bh "
        SQLs = SQLs + " WHERE wj_chart = bh_chart "
        SQLs = SQLs + "   AND bh_chart = '" + SqlEscape(Chart) + "' "

        If Trim(Chymd) <> "" Then
            SQLs = SQLs + "  AND bh_chymd <= '" + SqlEscape(Chymd) + "' "
        Else
            SQLs = SQLs + "  AND bh_chymd <= '" + SqlEscape(Ymd) + "' "
        End If

        If Trim(Yuhyung) <> "" Then
            SQLs = SQLs + "  AND bh_yuhyung = '" + SqlEscape(Yuhyung) + "'  "
        End If

        ' Descending bh_chymd puts the most recent insurance row first, and only row 0 is read
        ' below.
        SQLs = SQLs + " ORDER BY bh_chymd DESC "

        tRd = My_SELECT(myCon, SQLs, WSREC.DBDir)

        '***** 내역이 없는경우 그냥 불러오자.
        If tRd.Rows.Count = 0 Then
            tRd = Nothing
            ' The retry drops both the date and the type filters, so it can load a row dated after
            ' Ymd or of another type. The final date check then reports such a row as a Y message.
            SQLs = "SELECT wj_suname, " + Decryptsql("wj_jumin", "wj_jumin") + ", wj_tel, wj_post, wj_bunji, wj_gongje, wj_fymd, wj_lymd, wj_chamgo, wj_kwamok, wj_jinchal, "
            SQLs = SQLs + " wj_xray, wj_ibdc, wj_wedc, wj_mansung, wj_hptel, wj_email, wj_etc1, wj_etc2, wj_etc3, bh_chymd, bh_yuhyung, bh_saupkiho, bh_kwange, bh_piboname, "
            SQLs = SQLs + Decryptsql("bh_pibojumin", "bh_pibojumin") + ", bh_jungno, bh_yuhyung, bh_jongbl, bh_upchemyung, bh_sagoymd, bh_sungkiho, bh_okymd, wj_birthday, "
            SQLs = SQLs + " wj_etc3, wj_etc6, wj_etc7, wj_etc8, wj_hanbang, wj_ptseq, wj_juso, wj_etc11, wj_enctype, bh_enctype, wj_rtf "
            SQLs = SQLs + " FROM wj, bh "
            SQLs = SQLs + " WHERE wj_chart = bh_chart "
            SQLs = SQLs + "   AND bh_chart = '" + SqlEscape(Chart) + "' "
            SQLs = SQLs + " ORDER BY  bh_chymd DESC "

            tRd = My_SELECT(myCon, SQLs, WSREC.DBDir)

            If tRd.Rows.Count = 0 Then
                tRd = Nothing
                wjRead = "N 인적사항이 없습니다. 확인하세요. "
                Exit Function
            End If

            Yuhyung = Trim(tRd.Rows(0).Item("bh_yuhyung") & "")
        End If

        '********************** 여기서 부터 설정하자.
        With tRd.Rows(0)


            Accident.Chart = Chart
            Accident.Suname = Trim(.Item("wj_suname") & "")
            ' Each encrypted value is decoded with the enctype stored on its own row: wj_enctype
            ' for Jumin and bh_enctype for Pibojumin.
            Accident.Jumin = DecryptValue(Trim(.Item("wj_jumin") & ""), Trim(.Item("wj_enctype") & ""))

            Accident.Gonjeno = Trim(.Item("wj_gongje") & "")
            Accident.Chamgo = Trim(.Item("wj_chamgo") & "") 'UTF 는 Trim 하면 공백 사라짐
            Accident.Rtf = Trim(.Item("wj_rtf") & "") 'UTF 는 Trim 하면 공백 사라짐
            Accident.Yuhyung = Trim(.Item("bh_yuhyung") & "")

            Accident.SaupKiho = Trim(.Item("bh_saupkiho") & "")
            ' TterC starts as "" and is passed to SaupkihoNameSeek. Its Val must be above zero
            ' before it replaces a zero discount below.
            Accident.Saupmyung = SaupkihoNameSeek(myCon, Accident.SaupKiho, TterC)

            Accident.Tel = Trim(.Item("wj_tel") & "")
            Accident.Post = Trim(.Item("wj_post") & "")
            Accident.Bunji = Trim(.Item("wj_bunji") & "")
            Accident.Fymd = Trim(.Item("wj_fymd") & "")
            Accident.Lymd = Trim(.Item("wj_lymd") & "")
            Accident.Jinchal = Trim(.Item("wj_jinchal") & "")
            Accident.Xray = Trim(.Item("wj_xray") & "")
            Accident.IbDc = Trim(.Item("wj_ibdc") & "")
            Accident.WeDc = Trim(.Item("wj_wedc") & "")

            ' A blank or non-numeric rate becomes 0, and anything over 100 is capped. For example,
            ' "150" gives 100, and "12.5" becomes 12 under CInt's round-half-to-even.
            If Trim(Accident.IbDc) <> "" And IsNumeric(Accident.IbDc) = True Then
                Accident.IbDc = CInt(Accident.IbDc)
                If CInt(Accident.IbDc) > 100 Then Accident.IbDc = 100
            Else
                Accident.IbDc = 0
            End If

            If Trim(Accident.WeDc) <> "" And IsNumeric(Accident.WeDc) = True Then
                Accident.WeDc = CInt(Accident.WeDc)
                If CInt(Accident.WeDc) > 100 Then Accident.WeDc = 100
            Else
                Accident.WeDc = 0
            End If

            ' Only a rate still at 0 takes TterC, so a rate stored on the registration is kept.
            If Val(TterC) > 0 Then
                If Trim(Accident.IbDc) = "0" Then
                    Accident.IbDc = TterC
                End If
                If Trim(Accident.WeDc) = "0" Then
                    Accident.WeDc = TterC
                End If
            End If

            Accident.Wj3 = Trim(.Item("wj_etc1") & "")
            Accident.Mansung = Trim(.Item("wj_mansung") & "")

            ' Mansung must be "0" to "3"; blank or any other value becomes "1".
            If Trim(Accident.Mansung) <> "0" And Trim(Accident.Mansung) <> "1" And Trim(Accident.Mansung) <> "2" And Trim(Accident.Mansung) <> "3" Then
                Accident.Mansung = "1"
            End If

            Accident.Kwamok = Trim(.Item("wj_kwamok") & "")
            Accident.Chymd = Trim(.Item("bh_chymd") & "")
            Accident.Kwange = Trim(.Item("bh_kwange") & "")
            Accident.Piboname = Trim(.Item("bh_piboname") & "")
            Accident.Pibojumin = DecryptValue(Trim(.Item("bh_pibojumin") & ""), Trim(.Item("bh_enctype") & ""))

            Accident.Jungno = Trim(.Item("bh_jungno") & "")
            Accident.Jongbl = .Item("bh_jongbl")
            Accident.Upchemyung = Trim(.Item("bh_upchemyung") & "")
            Accident.Sagoymd = Trim(.Item("bh_sagoymd") & "")
            Accident.Sungkiho = Trim(.Item("bh_sungkiho") & "")
            Accident.Okymd = Trim(.Item("bh_okymd") & "")
            Accident.Wj4 = Trim(.Item("wj_hptel") & "")
            Accident.BirthDay = Trim(.Item("wj_birthday") & "")
            Accident.Wj9 = Trim(.Item("wj_etc3") & "")
            Accident.Wj10 = Trim(.Item("wj_etc6") & "")
            Accident.Wj11 = Trim(.Item("wj_etc7") & "")
            ' wj_etc8 packs two values. Its first character goes to Wj12, and the trimmed rest
            ' goes to Wj13.
            Accident.Wj12 = Mid(Trim(.Item("wj_etc8") & ""), 1, 1)
            Accident.Wj13 = Trim(Mid(Trim(.Item("wj_etc8") & ""), 2)) 'sms수신여부
            ' Wj12 is at most one character, so string comparison keeps only "1" to "9", or
            ' "s"/"S" through UCase. Blank and everything else become "0".
            If (Trim(Accident.Wj12) < "1" Or Trim(Accident.Wj12) > "9") And UCase(Accident.Wj12) <> "S" Then Accident.Wj12 = "0"

            ' For type "05", bh_okymd is also used as SisulKiho.
            If Trim(Accident.Yuhyung) = "05" Then
                Accident.SisulKiho = Accident.Okymd
            End If
            Accident.Wj14 = Trim(.Item("wj_hanbang") & "")
            Accident.Wj15 = Trim(.Item("wj_juso") & "")
            Accident.Wj25 = Trim(.Item("wj_etc11") & "")

            ' Wj25 keeps a value only when its Val lies between 1 and 2; blank and everything else
            ' become 0.
            If Val(Accident.Wj25) < 1 Or Val(Accident.Wj25) > 2 Then
                Accident.Wj25 = 0
            End If

        End With
        tRd = Nothing

        ' The checks run in this order and only the first failure is returned. The "Y" prefix
        ' marks these apart from the "N" case, where no registration exists.
        If Trim(Accident.Yuhyung) = "" Then
            wjRead = "Y 유형이 없습니다. 확인하세요."
        ElseIf Trim(Accident.Jumin) = "" Then
            wjRead = "Y 주민번호가 없습니다. " & vbNewLine & "주민번호를 확인하세요."
        ElseIf Trim(Accident.Yuhyung) = "05" And Trim(Accident.Jongbl) = "" Then
            wjRead = "Y 의료급여 종별이 없습니다. " & vbNewLine & "의료급여 종별을 확인하세요."
        ElseIf Trim(Accident.Yuhyung) <> "04" And Trim(Accident.SaupKiho) = "" Then
            wjRead = "Y 사업장기호가 없습니다. " & vbNewLine & "사업장기호를 확인하세요."
        ElseIf Trim(Accident.Chymd) > Trim(Ymd) Then
            wjRead = "Y " + Format(CInt(Ymd), "000년 00월 00일") + " 이후에 등록되었습니다. " & vbNewLine & "적용일자를 확인하세요."

        Else
            wjRead = ""

        End If

    End Function

End Class
