' Gives lab-order rows their sample barcode numbers and records picked-up samples in a waiting
' list. BarCodeSave groups the month's unnumbered lab rows by bar type. For each group it calls
' BarCodeNumber, which takes the next yearly number from BarDateMax, writes a barlist row, and
' returns the number that is then written back into la_barno. BlWaitSave starts from the checked
' rows of the blood list grid: it prints each sample, copies its barlist details into blwait,
' marks the lab rows, and for auto-end bar types also marks the linked chart and jy rows. It then
' sets gd03's gd_jupchk from how many lab rows are marked. Every month table name is the prefix
' plus the first six characters of LKey.Ymd, so all tables touched in one call share that suffix.
Imports DevComponents.DotNetBar
Imports FarPoint.Win.Spread.CellType
Imports pelnodexCalculateStructure.strStructure
Imports pelnodexModCommon.modCommon

Partial Public Class frmByBlood
    Inherits OfficeForm

    ''' <summary>
    ''' Only rows with la_barno empty or '0' and la_dc not '1' are read and updated, so a second
    ''' call for the same gdAuto numbers only rows added since the last call. All rows of one bar
    ''' type share a single new barcode number.
    ''' </summary>
    Private Sub BarCodeSave(LKey As GdKey)

        Dim iRow                As Integer
        Dim Dr                  As DataTable = New DataTable
        Dim mSql                As String

        Dim LabType             As String = ""
        Dim TheTable            As String = ""
        Dim BarCodes            As String = ""
        Dim OldBarType          As String = ""
        Dim MidCode             As String = ""
        Dim Stype               As String = ""
        Dim Slip                As String = ""
        Dim MidCodeName         As String = ""
        Dim BarMax              As Integer = 0
        Dim BarTypeCount        As Integer = 0
        Dim BarLoop             As Integer = 0
        Dim BarPrts()           As BarPrt = Nothing

        ' Val keeps only the leading number of the text, so for example "35y" becomes 35 before it
        ' is later stored in blwait.
        LKey.Nai = Val(LKey.Nai)

        ' Builds the month table name, e.g. Ymd "YYYYMMDD" gives "laYYYYMM".
        TheTable = "la" & Mid(LKey.Ymd, 1, 6)

        '2020-02-22 waiting list에서 접수했을때 바코드 생성 안되는 경우 있어서 추가
        TableCreate(myCon, "support", WSREC.DBDir, TheTable)

        JinchalMyung(myCon, LKey.Jinchal, MidCodeName, LKey.Ymd)

        ' Slot 0 is kept as an unused placeholder, so groups are 1-based and BarTypeCount is both
        ' the group count and the index of the current group. With no rows, UBound stays 0 and the
        ' update loop does not run.
        Erase BarPrts
        ReDim Preserve BarPrts(0)

        BarTypeCount = 0


        mSql = ""
        mSql = mSql & vbLf & "SELECT DISTINCT la_bartype, la_sampletype, la_midcode, la_labs"
        mSql = mSql & vbLf & "FROM " & TheTable & " "
        mSql = mSql & vbLf & "WHERE la_gdauto = " & LKey.gdAuto & " "
        mSql = mSql & vbLf & "  AND (la_barno = '' OR la_barno = '0' )  "
        mSql = mSql & vbLf & "  AND la_dc <> '1' "
        ' The ORDER BY on la_bartype first is what makes the grouping below work: each bar type
        ' arrives as one consecutive run.
        mSql = mSql & vbLf & "ORDER BY la_bartype ASC, la_sampletype ASC, la_midcode ASC, la_labs ASC "
        Dr = My_SELECT(myCon, mSql, WSREC.DBDir)
        If Dr.Rows.Count > 0 Then
            For iRow = 0 To Dr.Rows.Count - 1
                LabType = Trim(Dr.Rows(iRow).Item("la_bartype") & "")
                MidCode = Trim(Dr.Rows(iRow).Item("la_midcode") & "")
                Stype = Trim(Dr.Rows(iRow).Item("la_sampletype") & "")
                Slip = Trim(Dr.Rows(iRow).Item("la_labs") & "")

                ' A new group opens whenever the bar type differs from the previous row's; because
                ' OldBarType starts empty, the first non-blank type opens group 1.
                If Trim(OldBarType) <> Trim(LabType) Then       '바코드 종류
                    BarTypeCount = BarTypeCount + 1
                    ReDim Preserve BarPrts(BarTypeCount)
                    BarPrts(BarTypeCount).BarType = Trim(LabType)

                    OldBarType = Trim(LabType)
                End If

                ' The group's sample types, mid codes and slips build up as comma lists, e.g.
                ' sample types S1 then S2 under one bar type give Stype "S1,S2" and SMyung the two
                ' looked-up names joined the same way.
                With BarPrts(BarTypeCount)
                    If Trim(.Stype) = "" Then
                        .Stype = Stype
                        ' Sample type names are looked up with index "B" and mid code names with
                        ' index "A"; an unknown code contributes an empty name.
                        .SMyung = LabBaseNameSeek("B", Stype)
                    Else
                        ' InStr tests plain substring containment, not list membership, so a code
                        ' already contained in the list text (e.g. "1" when "11" is present) is
                        ' treated as present and is not appended.
                        If InStr(1, .Stype, Stype) = 0 Then
                            .Stype = .Stype & "," & Stype
                            .SMyung = .SMyung & "," & LabBaseNameSeek("B", Stype)
                        End If

                    End If

                    If Trim(.midCode) = "" Then
                        .midCode = MidCode
                        .MidMyung = LabBaseNameSeek("A", MidCode)
                    Else
                        If InStr(1, .midCode, MidCode) = 0 Then
                            .midCode = .midCode & "," & MidCode
                            .MidMyung = .MidMyung & "," & LabBaseNameSeek("A", MidCode)
                        End If
                    End If

                    If Trim(.Slip) = "" Then
                        .Slip = Slip
                    Else
                        If InStr(1, .Slip, Slip) = 0 Then
                            .Slip = .Slip & "," & Slip
                        End If
                    End If

                End With

            Next
        End If
        Dr = Nothing

        BarMax = UBound(BarPrts)
        ' Starts at 1 because slot 0 is the placeholder.
        For BarLoop = 1 To BarMax
            ' BarCodeNumber inserts the barlist row first. The number it returns is then written
            ' to every still-unnumbered, non-dc row of this gdAuto with the group's bar type.
            BarCodes = BarCodeNumber(LKey, LKey.Ymd, BarPrts(BarLoop))
            mSql = ""
            mSql = mSql & vbLf & "UPDATE " & TheTable & " SET "
            mSql = mSql & vbLf & "      la_barno = '" & SqlText(BarCodes) & "' "
            mSql = mSql & vbLf & "WHERE la_gdauto = " & LKey.gdAuto & " "
            mSql = mSql & vbLf & "  AND la_bartype = '" & SqlText(BarPrts(BarLoop).BarType) & "' "
            ' Repeating the empty-or-'0' test leaves rows that already carry a number untouched.
            mSql = mSql & vbLf & "  AND ( la_barno = '' OR la_barno = '0' ) "
            mSql = mSql & vbLf & " AND la_dc <> '1' "
            My_EXECUTE(myCon, mSql, WSREC.DBDir)

        Next
    End Sub

    ''' <summary>
    ''' Returns the trimmed lb_myung of the first labbase row matching both index and code, or an
    ''' empty string when there is none.
    ''' </summary>
    Private Function LabBaseNameSeek(Inx As String, Code As String) As String
        Dim Dr As DataTable = New DataTable
        Dim mSql As String

        Dim mName As String = ""


        mSql = ""
        mSql = mSql & vbLf & "SELECT lb_myung "
        mSql = mSql & vbLf & "FROM labbase "
        mSql = mSql & vbLf & "WHERE lb_index = '" & SqlText(Inx) & "' "
        mSql = mSql & vbLf & "  AND lb_code = '" & SqlText(Code) & "' "
        Dr = My_SELECT(myCon, mSql, WSREC.DBDir)

        If Dr.Rows.Count = 0 Then
            mName = ""
        Else
            mName = Trim(Dr.Rows(0).Item("lb_myung") & "")
        End If
        Dr = Nothing

        Return mName
    End Function

    ''' <summary>
    ''' Works out the next yearly number, builds the printable code string, stores both in barlist
    ''' with REPLACE INTO, and returns only the number as text.
    ''' </summary>
    Private Function BarCodeNumber(LKey As GdKey, Ymd As String, Bars As BarPrt) As String
        Dim mSql As String

        Dim BarCode As String = ""
        Dim MaxNo As String = ""
        Dim HisBar As String = ""

        ' Joins eight LKey fields with commas in a fixed order, the same layout as ChartKey in
        ' BlWaitSave; it is stored in bar_key.
        HisBar = Trim(LKey.Saup) & "," & Trim(LKey.Weibgu) & "," & Trim(LKey.Chart) & "," & Trim(LKey.Yuhyung) & "," & Trim(LKey.Jinchal) & "," & Trim(LKey.Ymd) & "," & Trim(LKey.Gubun) & "," & Trim(LKey.SebuGubun)
        MaxNo = BarDateMax(Ymd)
        ' MaxNo is a String, so + 1 converts it to a number and the sum is turned back into text
        ' on assignment. When the year has no numbers yet, the year prefix followed by 000000
        ' becomes that prefix followed by 000001.
        MaxNo = MaxNo + 1
        ' The number already has more than four digits, so Format with "0000" pads only shorter
        ' values; the code reads Chart-number-sample names-mid codes-slips.
        BarCode = LKey.Chart & "-" & Format(Val(MaxNo), "0000") & "-" & Trim(Bars.SMyung) & "-" & Trim(Bars.midCode) & "-" & Trim(Bars.Slip)

        mSql = ""
        ' REPLACE INTO overwrites any barlist row with the same key. bar_midcode receives
        ' Bars.MidMyung and bar_barcode receives the string built above.
        mSql = mSql & vbLf & "REPLACE INTO barlist "
        mSql = mSql & vbLf & "      ( bar_barno, bar_ymd, bar_gdauto, bar_bartype, bar_sampletype, bar_samplemyung, bar_midcode, bar_barcode, bar_key, bar_labs, bar_etc1, bar_etc2 ) "
        mSql = mSql & vbLf & "VALUES ( "
        mSql = mSql & vbLf & "       " & MaxNo & ", '" & SqlText(Ymd) & "', " & LKey.gdAuto & ", '" & SqlText(Bars.BarType) & "', " &
             " '" & SqlText(Bars.Stype) & "', '" & SqlText(Bars.SMyung) & "', '" & SqlText(Bars.MidMyung) & "'"
        mSql = mSql & vbLf & "      , '" & SqlText(BarCode) & "', '" & SqlText(HisBar) & "', '" & SqlText(Bars.Slip) & "', '', '' ) "
        My_EXECUTE(myCon, mSql, WSREC.DBDir)


        BarCodeNumber = CStr(MaxNo)

    End Function

    ''' <summary>
    ''' Returns the highest bar_barno among barlist rows whose bar_ymd starts with the same four
    ''' characters as Ymd. When no such row exists, it returns those four characters followed by six
    ''' zeros.
    ''' </summary>
    Private Function BarDateMax(Ymd As String) As String

        Dim Dr As DataTable = New DataTable
        Dim mSql As String

        Dim MaxNo As String = ""

        mSql = ""
        mSql = mSql & vbLf & "SELECT IFNULL(bar_barno, 0) AS maxno"
        mSql = mSql & vbLf & "FROM barlist "
        mSql = mSql & vbLf & "WHERE LEFT(bar_ymd, 4) = '" & SqlText(Mid(Ymd, 1, 4)) & "' "
        mSql = mSql & vbLf & "ORDER BY bar_barno DESC "
        mSql = mSql & vbLf & "LIMIT 1 "

        Dr = My_SELECT(myCon, mSql, WSREC.DBDir)
        If Dr.Rows.Count = 0 Then
            MaxNo = Mid(Ymd, 1, 4) & "000000"
        Else
            ' IFNULL turns a null bar_barno into 0, so a null top row also falls back to the
            ' yearly starting value.
            If Dr.Rows(0).Item("maxno") = 0 Then
                MaxNo = Mid(Ymd, 1, 4) & "000000"
            Else
                MaxNo = Trim(Dr.Rows(0).Item("maxno") & "")
            End If
        End If
        Dr = Nothing

        Return MaxNo
    End Function

    ''' <summary>
    ''' Looks up kgs by code. When a row exists, Myung is set by reference even if the result is
    ''' False. The result is True only when the stored gs_midcode equals midCode after trimming, and
    ''' the default empty midCode matches only a blank gs_midcode. With no row, Myung is left
    ''' unchanged and the result is False.
    ''' </summary>
    Private Function GsSeek(ysCode As String, ByRef Myung As String, Optional ByVal midCode As String = "") As Boolean

        Dim Dr As DataTable = New DataTable
        Dim mSql As String

        mSql = ""
        mSql = mSql & vbLf & "SELECT gs_myung, gs_midcode"
        mSql = mSql & vbLf & "FROM kgs "
        mSql = mSql & vbLf & "WHERE gs_code = '" & SqlText(ysCode) & "' "

        Dr = My_SELECT(myCon, mSql, WSREC.DBDir)

        If Dr.Rows.Count = 0 Then
            GsSeek = False
        Else
            Myung = Trim(Dr.Rows(0).Item("gs_myung") & "")
            If Trim(midCode) = Trim(Dr.Rows(0).Item("gs_midcode") & "") Then
                GsSeek = True
            Else
                GsSeek = False
            End If
        End If

        Dr = Nothing

    End Function

    ''' <summary>
    ''' Handles each checked grid row in turn: print, blwait row, lab-row marks. Once all rows are
    ''' done, it updates the gd03 status and optionally the equipment list.
    ''' </summary>
    Private Sub BlWaitSave(LKey As GdKey, Blooder As String)


        Dim iRow As Integer
        Dim iCols As Integer

        Dim gridList = sgc_BloodList.PrimaryGrid
        Dim mItem As DevComponents.DotNetBar.SuperGrid.GridRow
        Dim Dr As DataTable = New DataTable
        Dim Dr1 As DataTable = New DataTable
        Dim mSql As String

        Dim TheAutoEnd As Boolean = False
        Dim TheTable As String = ""
        Dim ChartTable As String = ""
        Dim jyTable As String = ""
        Dim JtTable As String = ""
        Dim mJupsuDate As String = ""
        Dim mJupsuYmd As String = ""
        Dim mChka As String = ""
        Dim mJya As String = ""


        Dim ChartKey As String = ""

        Dim mDate As String = ""

        Dim SampleNo As String = ""

        Dim BarTtype As String = ""
        Dim BarSampleName As String = ""
        Dim BarSampleSlip As String = ""
        Dim iMidCode As String = ""

        Dim iChauto As Double = 0
        Dim iJyauto As Double = 0


        ' The auto-end branch compares this key with the first 34 characters of la_key to find the
        ' lab rows.
        ChartKey = Trim(LKey.Saup) & "," & Trim(LKey.Weibgu) & "," & Trim(LKey.Chart) & "," & Trim(LKey.Yuhyung) & "," & Trim(LKey.Jinchal) & "," & Trim(LKey.Ymd) & "," & Trim(LKey.Gubun) & "," & Trim(LKey.SebuGubun)

        TheTable = "la" & Mid(LKey.Ymd, 1, 6)

        '2020-02-22 waiting list에서 접수했을때 바코드 생성 안되는 경우 있어서 추가
        TableCreate(myCon, "support", WSREC.DBDir, TheTable)

        ' Chart, jy and ji month tables use the same YYYYMM suffix as the lab table.
        ChartTable = "ch" & Mid(LKey.Ymd, 1, 6)
        jyTable = "jy" & Mid(LKey.Ymd, 1, 6)
        JtTable = "ji" & Mid(LKey.Ymd, 1, 6)

        ' This date becomes both bw_beginymd and gd_jupymd.
        mJupsuDate = Format(SaveDatePicker.Value, "yyyyMMdd")

        For iRow = 0 To gridList.Rows.Count - 1

            mItem = gridList.Rows(iRow)

            ' Only rows whose "C" cell is True are saved.
            If mItem.Cells("C").Value = True Then

                '체크된 바코드 번호

                SampleNo = Trim(mItem.Cells("SampleNO").Value)
                ' Reset for each sample so the previous sample's auto-end result does not carry
                ' over. It is set only inside the barlist branch, so a sample with no barlist row
                ' always takes the plain la_etc4 path below. When a sample has several barlist
                ' rows, the last one decides.
                TheAutoEnd = False

                ' The label is printed before any database write for this sample.
                BarCodePrint(SampleNo, LKey, False)


                mSql = ""
                mSql = mSql & vbLf & "SELECT * "
                mSql = mSql & vbLf & "FROM barlist "
                mSql = mSql & vbLf & "WHERE bar_ymd = '" & SqlText(LKey.Ymd) & "' "
                mSql = mSql & vbLf & "  AND bar_barno = '" & SqlText(SampleNo) & "' "
                Dr = My_SELECT(myCon, mSql, WSREC.DBDir)
                ' With no barlist row, blwait still gets a row with bw_chk and bw_end '0'. The bar
                ' type, sample, mid code, slip and time fields then hold whatever the previous
                ' checked sample left, which is empty for the first one.
                If Dr.Rows.Count = 0 Then
                    mSql = ""
                    mSql = mSql & vbLf & "REPLACE INTO blwait "
                    mSql = mSql & vbLf & "        ( bw_ymd, bw_barno, bw_gdauto, bw_chk, bw_end, bw_bartype, bw_sampletype, bw_midcode, bw_labs, bw_suname, bw_sex, bw_nai, bw_jumin"
                    mSql = mSql & vbLf & "       , bw_key, bw_beginymd, bw_begintime, bw_finishymd, bw_finishtime, bw_username, bw_etc1, bw_etc2, bw_etc3 ) "
                    mSql = mSql & vbLf & "VALUES "
                    mSql = mSql & vbLf & "        ( '" & SqlText(LKey.Ymd) & "', '" & SqlText(SampleNo) & "', " & LKey.gdAuto & ", '0', '0', '" &
                         SqlText(BarTtype) & "', '" & SqlText(BarSampleName) & "', '" & SqlText(iMidCode) & "'"
                    mSql = mSql & vbLf & "        , '" & SqlText(BarSampleSlip) & "', '" & SqlText(LKey.Suname) & "', '" & SqlText(LKey.Sex) & "', '" & SqlText(LKey.Nai) & "', '', '" & SqlText(ChartKey) & "', '" & mJupsuDate &
                         "', '" & mDate & "'"
                    mSql = mSql & vbLf & "        , '', '', '" & SqlText(CurrentUser.ID) & " ', '" & SqlText(LKey.Byungsil) & "', '" & SqlText(Blooder) & "', '" &
                         SqlText(LKey.ErChk) & "' ) "
                    My_EXECUTE(myCon, mSql, WSREC.DBDir)
                Else
                    For iCols = 0 To Dr.Rows.Count - 1
                        ' The current time as HHmmss becomes bw_begintime.
                        mDate = Format(Date.Now, "HHmmss")
                        BarTtype = Trim(Dr.Rows(iCols).Item("bar_bartype") & "")
                        BarSampleName = Trim(Dr.Rows(iCols).Item("bar_samplemyung") & "")
                        iMidCode = Trim(Dr.Rows(iCols).Item("bar_midcode") & "")
                        BarSampleSlip = Trim(Dr.Rows(iCols).Item("bar_labs") & "")
                        ' AutoEndCheck decides per bar type. True writes bw_chk '1' and bw_end
                        ' '2'; otherwise both are '0'.
                        TheAutoEnd = AutoEndCheck(BarTtype)

                        If TheAutoEnd = True Then
                            mChka = "1"
                            mJya = "2"
                        Else
                            mChka = "0"
                            mJya = "0"
                        End If
                        mSql = ""
                        mSql = mSql & vbLf & "SELECT bw_barno"
                        mSql = mSql & vbLf & "FROM blwait "
                        mSql = mSql & vbLf & "WHERE bw_ymd = '" & SqlText(LKey.Ymd) & "' "
                        mSql = mSql & vbLf & "  AND bw_barno = '" & SqlText(SampleNo) & "' "
                        Dr1 = My_SELECT(myCon, mSql, WSREC.DBDir)
                        ' A blwait row is written only if none exists yet for this Ymd and
                        ' barcode. Existing rows are never changed, and when one number has
                        ' several barlist rows only the first is inserted.
                        If Dr1.Rows.Count = 0 Then
                            mSql = ""
                            mSql = mSql & vbLf & "REPLACE INTO blwait "
                            mSql = mSql &
                                   vbLf & "        ( bw_ymd, bw_barno, bw_gdauto, bw_chk, bw_end, bw_bartype, bw_sampletype, bw_midcode, bw_labs, bw_suname, bw_sex, bw_nai"
                            mSql = mSql &
                                   vbLf & "        , bw_jumin, bw_key, bw_beginymd, bw_begintime, bw_finishymd, bw_finishtime, bw_username, bw_etc1, bw_etc2, bw_etc3 ) "
                            mSql = mSql & vbLf & "VALUES "
                            mSql = mSql & vbLf & "       ( '" & SqlText(LKey.Ymd) & "', '" & SqlText(SampleNo) & "', " & LKey.gdAuto & ", '" & mChka & "', '" &
                                 mJya & "', '" & SqlText(BarTtype) & "'"
                            mSql = mSql & vbLf & "       , '" & SqlText(BarSampleName) & "', '" & SqlText(iMidCode) & "', '" & SqlText(BarSampleSlip) & "', '" & SqlText(LKey.Suname) &
                                 "', '" & SqlText(LKey.Sex) & "', '" & SqlText(LKey.Nai) & "'"
                            mSql = mSql & vbLf & "       , '', '" & SqlText(ChartKey) & "', '" & mJupsuDate & "', '" & mDate & "', '', '', '" & SqlText(CurrentUser.ID) & " ', '" &
                                 SqlText(LKey.Byungsil) & "'"
                            mSql = mSql & vbLf & "       , '" & SqlText(Blooder) & "', '" & SqlText(LKey.ErChk) & "' ) "
                            My_EXECUTE(myCon, mSql, WSREC.DBDir)

                        End If

                        Dr1 = Nothing
                    Next
                End If
                Dr = Nothing

                ' Auto-end path: every non-dc lab row with this barcode is marked finished, with
                ' la_chk and la_etc4 '1' and la_etc3 set to the blooder. The chart and jy rows
                ' linked to those lab rows are then updated.
                If TheAutoEnd = True Then
                    mSql = ""
                    mSql = mSql & vbLf & "UPDATE " & TheTable & " SET "
                    mSql = mSql & vbLf & "      la_finishymd = '" & Format(Date.Now, "yyyyMMdd") & "'"
                    mSql = mSql & vbLf & "    , la_opdate = DATE_FORMAT(now(),'%Y%m%d%H%i%s')"
                    mSql = mSql & vbLf & "    , la_opuser = '" & SqlText(CurrentUser.ID) & "'"
                    mSql = mSql & vbLf & "    , la_etc3 = '" & SqlText(Blooder) & "'"
                    mSql = mSql & vbLf & "    , la_chk = '1'"
                    mSql = mSql & vbLf & "    , la_etc4 = '1'"
                    mSql = mSql & vbLf & "WHERE la_gdauto = " & LKey.gdAuto & ""
                    mSql = mSql & vbLf & "AND la_barno = '" & SqlText(SampleNo) & "'"
                    mSql = mSql & vbLf & "AND la_dc <> '1' "
                    My_EXECUTE(myCon, mSql, WSREC.DBDir)

                    mSql = ""
                    ' DISTINCT gives each chart and jy pair once, so each linked row is updated
                    ' once per sample.
                    mSql = mSql & vbLf & "SELECT DISTINCT la_chauto, la_jyauto"
                    mSql = mSql & vbLf & "FROM " & TheTable & " "
                    mSql = mSql & vbLf & "WHERE LEFT(la_key, 34) = '" & SqlText(ChartKey) & "' "
                    mSql = mSql & vbLf & "  AND la_barno = '" & SqlText(SampleNo) & "' "
                    mSql = mSql & vbLf & "  AND la_dc <> '1' "

                    Dr = My_SELECT(myCon, mSql, WSREC.DBDir)
                    If Dr.Rows.Count > 0 Then
                        For iCols = 0 To Dr.Rows.Count - 1
                            iChauto = Dr.Rows(iCols).Item("la_chauto")
                            iJyauto = Dr.Rows(iCols).Item("la_jyAuto")

                            mSql = ""
                            mSql = mSql & vbLf & "UPDATE " & ChartTable & " SET "
                            mSql = mSql & vbLf & "      ch_opdate = DATE_FORMAT(now(),'%Y%m%d%H%i%s')"
                            mSql = mSql & vbLf & "    , ch_opuser = '" & SqlText(CurrentUser.ID) & "'"
                            mSql = mSql & vbLf & "    , ch_chk = '1'"
                            mSql = mSql & vbLf & "WHERE ch_auto = " & iChauto & " "
                            mSql = mSql & vbLf & "AND ch_ymd = '" & SqlText(LKey.Ymd) & "' "
                            mSql = mSql & vbLf & "AND ch_dc <> '1' "
                            My_EXECUTE(myCon, mSql, WSREC.DBDir)


                            mSql = ""
                            mSql = mSql & vbLf & "UPDATE " & jyTable & " SET "
                            mSql = mSql & vbLf & "      jy_gschk = 'Y' "
                            mSql = mSql & vbLf & "WHERE jy_auto = " & iJyauto & " "
                            mSql = mSql & vbLf & "  AND jy_ymd = '" & SqlText(LKey.Ymd) & "' "
                            ' The jy update runs against WSREC.JinryoDir followed by LKey.Saup,
                            ' not against WSREC.DBDir like the lab tables.
                            My_EXECUTE(myCon, mSql, WSREC.JinryoDir & LKey.Saup)

                            ' The ji table is updated only when Setup204 is "Y" (in any case) and
                            ' Weibgu is "1"; its rows are matched through jy_oauto.
                            If UCase(WSREC.Setup204) = "Y" And Trim(LKey.Weibgu) = "1" Then
                                mSql = ""
                                mSql = mSql & vbLf & "UPDATE " & JtTable & " SET "
                                mSql = mSql & vbLf & "      jy_gschk =  'Y' "
                                mSql = mSql & vbLf & "WHERE jy_oauto = " & iJyauto & " "
                                mSql = mSql & vbLf & "  AND jy_chart = '" & SqlText(LKey.Chart) & "' "
                                mSql = mSql & vbLf & "  AND jy_ymd = '" & SqlText(LKey.Ymd) & "' "
                                My_EXECUTE(myCon, mSql, WSREC.JinryoDir & LKey.Saup)

                            End If
                        Next
                    End If
                    Dr = Nothing
                Else
                    ' Plain path: only la_etc4 is set to '1', marking the rows as picked up
                    ' without finishing them.
                    mSql = ""
                    mSql = mSql & vbLf & "UPDATE " & TheTable & " SET "
                    mSql = mSql & vbLf & "      la_etc4 = '1' "
                    mSql = mSql & vbLf & "WHERE la_gdauto = " & LKey.gdAuto & " "
                    mSql = mSql & vbLf & "  AND la_barno = '" & SqlText(SampleNo) & "' "
                    mSql = mSql & vbLf & "  AND la_dc <> '1' "
                    My_EXECUTE(myCon, mSql, WSREC.DBDir)
                End If
            End If

        Next


        ' One time stamp is shared by whichever gd03 update below runs.
        mDate = Format(Date.Now, "HHmmss")


        mSql = ""
        mSql = mSql & vbLf & "SELECT la_etc4"
        mSql = mSql & vbLf & "FROM " & TheTable & " "
        mSql = mSql & vbLf & "WHERE la_gdauto = " & LKey.gdAuto & " "
        mSql = mSql & vbLf & "  AND la_etc4 <> '1' "
        mSql = mSql & vbLf & " AND la_dc <> '1' "
        ' Sets gd03 status from la_etc4 across all non-dc rows of this gdAuto. If no row is left
        ' unmarked, gd_jupchk becomes '2'. If some are unmarked but at least one is marked, it
        ' becomes '1'. If none are marked, gd03 is left unchanged. For example, three rows with
        ' two marked give '1', and all three marked give '2'.
        Dr = My_SELECT(myCon, mSql, WSREC.DBDir)
        If Dr.Rows.Count = 0 Then

            mSql = ""
            mSql = mSql & vbLf & "UPDATE gd03 SET "
            mSql = mSql & vbLf & "      gd_jupchk = '2'"
            mSql = mSql & vbLf & "    , gd_jupymd = '" & mJupsuDate & "'"
            mSql = mSql & vbLf & "    , gd_juptime = '" & mDate & "'"
            mSql = mSql & vbLf & "    , gd_jusername = '" & SqlText(Blooder) & "'"
            mSql = mSql & vbLf & "WHERE gd_auto = " & LKey.gdAuto & ""
            mSql = mSql & vbLf & "  AND gd_ymd = '" & SqlText(LKey.Ymd) & "'"
            mSql = mSql & vbLf & "  AND gd_dc <> '1' "
            My_EXECUTE(myCon, mSql, WSREC.DBDir)
        Else
            mSql = ""
            mSql = mSql & vbLf & "SELECT la_etc4"
            mSql = mSql & vbLf & "FROM " & TheTable & " "
            mSql = mSql & vbLf & "WHERE la_gdauto = " & LKey.gdAuto & " "
            mSql = mSql & vbLf & "  AND la_etc4 = '1' "
            mSql = mSql & vbLf & "  AND la_dc <> '1' "
            Dr = My_SELECT(myCon, mSql, WSREC.DBDir)
            If Dr.Rows.Count > 0 Then
                mSql = ""
                mSql = mSql & vbLf & "UPDATE gd03 SET "
                mSql = mSql & vbLf & "      gd_jupchk = '1'"
                mSql = mSql & vbLf & "    , gd_jupymd = '" & mJupsuDate & "'"
                mSql = mSql & vbLf & "    , gd_juptime = '" & mDate & "'"
                mSql = mSql & vbLf & "    , gd_jusername = '" & SqlText(Blooder) & "'"
                mSql = mSql & vbLf & "WHERE gd_auto = " & LKey.gdAuto & ""
                mSql = mSql & vbLf & "AND gd_ymd = '" & SqlText(LKey.Ymd) & "'"
                mSql = mSql & vbLf & "AND gd_dc <> '1' "
                My_EXECUTE(myCon, mSql, WSREC.DBDir)
            End If
        End If
        Dr = Nothing

        ' EqListAdd runs only when Setup175 is "Y", after all lab rows have been marked.
        If UCase(WSREC.Setup175) = "Y" Then
            EqListAdd(LKey, TheTable)
        End If

        ' After saving, the save date picker is reset to the receipt date, so the next save starts
        ' from it.
        mJupsuYmd = Format(ReceiptDatePicker.Value, "yyyyMMdd")
        SaveDatePicker.Value = Dtrim(mJupsuYmd)


    End Sub

End Class
