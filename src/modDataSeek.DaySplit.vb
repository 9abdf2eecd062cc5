' Splits one visit record and its prescription lines into per-day records over a multi-day span,
' and decides which lines count as repeat prescriptions. jinryoTypeSettingByDate returns an array
' that starts at index 1. A one-day case that is not "퇴원약" gets a single entry. Otherwise there is
' one entry per calendar day, each with month-suffixed table names, reset visit fields on later
' days, and lines filled by jyRecordCopy with a HashSet shared across days. ListBuAdd gathers
' distinct bCode values for the single-entry path, and each month's tables are created before that
' month's first entry is filled.
Imports pelnodexCalculateStructure.clsCalculateStructure
Imports pelnodexModCommon
Imports pelnodexModCommon.modCommon
Partial Module modDataSeek

    ''' <summary>
    ''' Adds jyR.bCode only for lines whose Send is Y or R in either case. The list is created on
    ''' first use, so callers may pass Nothing, and duplicates are skipped. With Hanbang only codes
    ''' 01 to 04 qualify; otherwise 05, 09 and 20 qualify as well. Any other code leaves ListBu
    ''' untouched, possibly still Nothing.
    ''' </summary>
    Private Sub ListBuAdd(ByRef ListBu As List(Of String), jyR As jyRecord, Hanbang As Boolean)
        If UCase(jyR.Send) = "Y" Or UCase(jyR.Send) = "R" Then
            If Hanbang Then
                Select Case jyR.bCode
                    Case "01", "02", "03", "04"
                        If ListBu Is Nothing Then ListBu = New List(Of String)
                        If ListBu.Contains(jyR.bCode) = False Then ListBu.Add(jyR.bCode)
                End Select
            Else
                Select Case jyR.bCode
                    Case "01", "02", "03", "04", "05", "09", "20"
                        If ListBu Is Nothing Then ListBu = New List(Of String)
                        If ListBu.Contains(jyR.bCode) = False Then ListBu.Add(jyR.bCode)
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' Slot 0 of the result is left empty and days run from Ymd through Ymd plus rIlsu minus one.
    ''' Lymd receives the last day handled, and JR.Auto may be updated. If rIlsu is below 1, no day
    ''' passes the loop test and only the empty slot is returned.
    ''' </summary>
    Public Function jinryoTypeSettingByDate(DBName As String, ojrR As jrRecord, ojyR() As jyRecord, ByRef JR As jrRecord, Ymd As String, rIlsu As Integer,
                                            EMRJINSU As Integer, Optional hoT As String = "", Optional delCnt As Integer = 0, Optional callFromEntry As Boolean = False, Optional custDate As String = "", Optional ByRef Lymd As String = "", Optional tHanbang As Boolean = False) As jinryoRecords()
        Dim pSaup = ""

        Dim prevTbl As New HashSet(Of String)
        Dim jiR() As jinryoRecords = Nothing
        ReDim Preserve jiR(0)
        ' A one-day span that is not "퇴원약" is not split. The original records go into slot 1 as
        ' given, and no tables are created here.
        If rIlsu = 1 And Trim(hoT) <> "퇴원약" Then
            ReDim Preserve jiR(1)

            With jiR(1)
                .jrR = ojrR
                .jyR = ojyR

                ' In the c-prefixed branch only five names are set; jiTbl, syTbl, chTbl and laTbl
                ' stay unset.
                If callFromEntry And UCase(WSREC.Setup4) = "Y" Then
                    .jrTbl = "cjr" & Left(Ymd, 6)
                    .jyTbl = "cjy" & Left(Ymd, 6)
                    .jnTbl = "cjn" & Left(Ymd, 6)
                    .jcTbl = "cjc" & Left(Ymd, 6)
                    .kbTbl = "ckb" & Left(Ymd, 6)
                Else
                    .jrTbl = "jr" & Left(Ymd, 6)
                    .jyTbl = "jy" & Left(Ymd, 6)
                    .jnTbl = "jn" & Left(Ymd, 6)
                    .jcTbl = "jc" & Left(Ymd, 6)
                    .kbTbl = "kb" & Left(Ymd, 6)
                    .jiTbl = "ji" & Left(Ymd, 6)
                    .syTbl = "sy" & Left(Ymd, 6)
                    .chTbl = IIf(tHanbang, "hch", "ch") & Left(Ymd, 6)
                    .laTbl = "la" & Left(Ymd, 6)
                End If
                For i As Integer = 0 To UBound(.jyR)
                    ListBuAdd(.ListBu, .jyR(i), tHanbang)
                Next
                .repeatDay = False
            End With
            jinryoTypeSettingByDate = jiR
            Exit Function
        End If

        Dim ojR() = ojyR
        Dim LDate As String = Ymd
        ' This is the last day of the span as yyyyMMdd. With rIlsu 3 it is two days after Ymd,
        ' possibly in the next month, whose days then get that month's table suffix.
        Dim tsDate = Format(DateAdd("d", rIlsu - 1, Format(Val(Ymd), "0000-00-00")), "yyyyMMdd")
        Dim idx As Integer = 0

        ' Fixed-width yyyyMMdd strings compare in date order, so this string test ends the loop
        ' after tsDate.
        Do While Trim(LDate) <= Trim(tsDate)
            idx += 1
            ReDim Preserve jiR(idx)

            With jiR(idx)

                .jrR = ojrR
                ' Each day gets its own Jr7, taken from GonghyuCheck on that day's date.
                .jrR.Jr7 = clsCommon.GonghyuCheck(LDate)
                .tewonDay = False
                If Trim(.jrR.Weibgu) = "1" And Trim(hoT) = "퇴원약" Then
                    .tewonDay = True
                End If
                Dim strHanbang As String = ""
                If callFromEntry And UCase(WSREC.Setup4) = "Y" Then
                    .jrTbl = "cjr" & Left(LDate, 6)
                    .jyTbl = "cjy" & Left(LDate, 6)
                    .jnTbl = "cjn" & Left(LDate, 6)
                    .jcTbl = "cjc" & Left(LDate, 6)
                    ' kbTbl keeps the starting month even when the day falls in a later month,
                    ' unlike the other names.
                    .kbTbl = "ckb" & Left(Ymd, 6)
                    strHanbang = IIf(tHanbang, "hchung", "chung")
                Else
                    .jrTbl = "jr" & Left(LDate, 6)
                    .jyTbl = "jy" & Left(LDate, 6)
                    .jnTbl = "jn" & Left(LDate, 6)
                    .jcTbl = "jc" & Left(LDate, 6)
                    .kbTbl = "kb" & Left(Ymd, 6)
                    .jiTbl = "ji" & Left(LDate, 6)
                    .syTbl = "sy" & Left(LDate, 6)
                    .chTbl = IIf(tHanbang, "hch", "ch") & Left(LDate, 6)
                    If tHanbang = False Then .laTbl = "la" & Left(LDate, 6)
                    strHanbang = IIf(tHanbang, "hjinryo", "jinryo")
                End If

                ' pSaup holds the month prefix tables were last created for. TableCreate therefore
                ' runs on the first day and again at each month change; a span crossing one month
                ' boundary calls it twice.
                If Trim(pSaup) <> Left(LDate, 6) Then
                    Dim clsTbl As New List(Of pelnodexVarSetup.clsVarSetup.CreateTableRecord)
                    clsTbl.Add(New pelnodexVarSetup.clsVarSetup.CreateTableRecord(DBName & .jrR.Saup, .jrTbl, strHanbang))
                    clsTbl.Add(New pelnodexVarSetup.clsVarSetup.CreateTableRecord(DBName & .jrR.Saup, .jyTbl, strHanbang))
                    clsTbl.Add(New pelnodexVarSetup.clsVarSetup.CreateTableRecord(DBName & .jrR.Saup, .jnTbl, strHanbang))
                    clsTbl.Add(New pelnodexVarSetup.clsVarSetup.CreateTableRecord(DBName & .jrR.Saup, .jcTbl, strHanbang))
                    clsTbl.Add(New pelnodexVarSetup.clsVarSetup.CreateTableRecord(DBName & .jrR.Saup, .kbTbl, strHanbang))
                    ' The ch and la tables go to WSREC.DBDir rather than DBName & Saup, and ji is
                    ' added only when EMRJINSU is nonzero.
                    If callFromEntry = False Then
                        clsTbl.Add(New pelnodexVarSetup.clsVarSetup.CreateTableRecord(DBName & .jrR.Saup, .syTbl, strHanbang))
                        clsTbl.Add(New pelnodexVarSetup.clsVarSetup.CreateTableRecord(WSREC.DBDir, .chTbl, If(tHanbang, "hsupport", "support")))
                        If tHanbang = False Then clsTbl.Add(New pelnodexVarSetup.clsVarSetup.CreateTableRecord(WSREC.DBDir, .laTbl, "support"))
                        If EMRJINSU <> 0 Then clsTbl.Add(New pelnodexVarSetup.clsVarSetup.CreateTableRecord(DBName & .jrR.Saup, .jiTbl, strHanbang))
                    End If

                    modCommon.TableCreate(modCommon.myCon, clsTbl)
                    pSaup = Left(LDate, 6)
                End If

                .repeatDay = False

                ' Days after the first become new visits. Counters are zeroed, Chojae becomes 1
                ' (or 9 when Weibgu is 2), and Time is set to now. This all happens before
                ' jrAutoSeek, because those fields are its inputs for the Auto value in that day's
                ' jr table.
                If Trim(LDate) <> Trim(Ymd) Then
                    .jrR.Ymd = LDate
                    .jrR.Dd = Mid(.jrR.Ymd, 7, 2)
                    .jrR.Chojae = "1"
                    If Trim(.jrR.Weibgu) = "2" Then
                        .jrR.Chojae = "9"
                    End If
                    .jrR.Cherbang = ""
                    .jrR.Time = Format(Now, "HHmm")
                    .jrR.Stat = "0"
                    .jrR.Jr1 = "0"
                    .jrR.Jr3 = 0
                    .jrR.Jr4 = 0
                    .jrR.Jr12 = 0
                    .jrR.Auto = jrAutoSeek(DBName,
                                           .jrTbl,
                                           .jrR.Saup,
                                           .jrR.Weibgu,
                                           .jrR.Chart,
                                           .jrR.Yuhyung,
                                           .jrR.Jinchal,
                                           .jrR.Ymd,
                                           .jrR.Time,
                                           .jrR.Jr3,
                                           .jrR.Jr4,
                                           .jrR.Jr12,
                                           .jrR.Chojae,
                                           .jrR.Jy,
                                           .jrR.bohunGubun,
                                           "",
                                           "",
                                           .jrR.Jr1,
                                           .jrR.notInfectSupervision)

                    .jrR.Etc15 = ""
                    .jrR.Jr13 = ""
                    .jrR.ReIn = "0"
                    ' repeatDay marks generated days; the first day keeps False.
                    .repeatDay = True
                Else
                    ' On the first day, when delCnt is positive, a Jr12 of 2 is lowered to 1;
                    ' other values stay.
                    If delCnt > 0 Then
                        If Trim(.jrR.Jr12) = "2" Then
                            .jrR.Jr12 = "1"
                        End If
                    End If
                End If

                ' When Weibgu is 2, the first day's Auto is handed back to the caller through
                ' ByRef JR.
                If Trim(.jrR.Weibgu) = "2" And Trim(LDate) = Trim(Ymd) Then
                    JR.Auto = .jrR.Auto
                End If

                ' Each day's line array starts as a single empty element before jyRecordCopy fills
                ' it from the original lines. prevTbl is the same set for every day, so what one
                ' day records in it is seen by later days.
                Erase .jyR
                ReDim Preserve .jyR(0)
                jyRecordCopy(jiR(idx), ojR, idx, tHanbang, prevTbl)
                Lymd = LDate
            End With
            ' The date goes through yyyy-MM-dd form and is advanced by one day with DateAdd, so
            ' month and year ends roll over.
            LDate = Format(DateAdd("d", 1, Format(Val(LDate), "0000-00-00")), "yyyyMMdd")
        Loop

        jinryoTypeSettingByDate = jiR
    End Function

    ''' <summary>
    ''' For Weibgu 2 the result depends on Setup115: Y accepts only hCode 06, A accepts all but 03
    ''' and 04, and anything else accepts none. For other Weibgu the result is False only when hCode
    ''' is 03 or 04, Yakgu is not below "3" by string comparison, and Wecode is empty. For example,
    ''' hCode 03 with Yakgu 2 gives True, while Yakgu 3 with no Wecode gives False.
    ''' </summary>
    Friend Function 반복처방(jyR As jyRecord, weibgu As String) As Boolean
        If weibgu = "2" Then
            Select Case WSREC.Setup115
                Case "Y"
                    반복처방 = jyR.hCode = "06"
                Case "A"
                    반복처방 = Not (jyR.hCode = "03" Or jyR.hCode = "04")
                Case Else
                    반복처방 = False
            End Select
        Else
            With jyR
                Dim t22 As Boolean = ((.hCode = "03" Or .hCode = "04") AndAlso Not (.Yakgu < "3")) '3차부터 반복처방적용
                반복처방 = (t22 AndAlso Not .Wecode = "") Or (Not t22)
            End With
        End If
    End Function

End Module
