' Handles the specimen-collection side of one visit described by a GdKey: printing barcode labels,
' moving collected barcodes from the blood-collection wait list (blwait) to per-instrument queues
' (eqwait), and undoing all of this on cancellation. BarCodeCheck prints every barlist barcode
' through BarCodePrint, which asks SetupChecking for the printer, copy count and print method kept
' in client setting 0002/82. EqListAdd walks the open blwait rows and hands each barcode to
' SendToEquipment, which closes the blwait row and queues one eqwait row per instrument found in
' the la table. BlWaitCancel reverses reception in gd03, eqwait, the la table and blwait, and
' refuses if any eqwait row has moved past state '0'. Every query runs on the shared modCommon
' connection, and quoted strings are escaped by SqlText.
Imports pelnodexModCommon
Imports MySql.Data.MySqlClient

Partial Public Class frmByBlood
    Inherits DevComponents.DotNetBar.OfficeForm

    Private Structure BarPrt
        Public BarNO As String
        Public Key As String
        Public BarType As String
        Public midCode As String
        Public MidMyung As String
        Public Stype As String
        Public SMyung As String
        Public Slip As String
    End Structure

    ''' <summary>
    ''' gdAuto links one visit's rows across barlist, blwait, eqwait, gd03 and the la table for the
    ''' same Ymd. The eight fields from Saup to SebuGubun are comma-joined into the LaKey that is
    ''' stored in eqwait.
    ''' </summary>
    Private Structure GdKey
        Public gdAuto As Double
        Public jrAuto As Double
        Public Saup As String
        Public Weibgu As String
        Public Chart As String
        Public Yuhyung As String
        Public Jinchal As String
        Public Ymd As String
        Public Gubun As String
        Public SebuGubun As String
        Public Chamgo As String
        Public Byungsil As String
        Public Suname As String
        Public Sex As String
        Public Nai As String
        Public Jumin As String
        Public ErChk As String
        Public birthDay As String
    End Structure

    ''' <summary>
    ''' Escapes a value for a MySQL string literal and turns Nothing into an empty string. Every
    ''' quoted value in the concatenated queries below goes through it, while numbers such as gdAuto
    ''' and EqNo are appended as they are.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As String) As String
        Return MySqlHelper.EscapeString(If(value, ""))
    End Function

    ''' <summary>
    ''' Prints the specimen label of barNo on the label printer that client setting 0002/82 names, as many
    ''' times as it says. A reprint prints whatever the auto-print flag is.
    ''' </summary>
    Private Sub BarCodePrint(ByVal barNo As String, ByVal LKey As GdKey, ByVal rePrint As Boolean)
        Dim pMethod As Integer = 1
        Dim Maesu As Integer = 1
        Dim barPrinter As String = ""

        ' SetupChecking fills pMethod, Maesu and barPrinter by reference. A False result skips
        ' both the query and the printing.
        If SetupChecking(pMethod, Maesu, barPrinter, LKey.Weibgu, rePrint) = False Then Exit Sub

        ' This lookup is parameterised. If no barlist row exists for this date and barcode,
        ' nothing is printed.
        Dim iDt As DataTable = modCommon.CmdTable("SELECT bar_barcode, bar_samplemyung, bar_midcode FROM " & modCommon.WSREC.DBDir & ".barlist WHERE bar_ymd = @ymd AND bar_barno = @barno",
                                                  "@ymd", LKey.Ymd, "@barno", barNo)
        If iDt.Rows.Count = 0 Then Exit Sub

        ' The label has four lines: name, sex/age and chart; room, sample name and mid code; the
        ' barcode number; then the stored bar_barcode value. Appending "" turns DBNull into an
        ' empty string before Trim.
        Dim Label As String = Trim(LKey.Suname) & " " & Trim(LKey.Sex) & "/" & Trim(LKey.Nai) & " " & Trim(LKey.Chart) & vbCrLf &
                              Trim(LKey.Byungsil) & " " & Trim(iDt.Rows(0)("bar_samplemyung") & "") & " " & Trim(iDt.Rows(0)("bar_midcode") & "") & vbCrLf &
                              Trim(barNo) & vbCrLf & Trim(iDt.Rows(0)("bar_barcode") & "")
        ' Each copy is a separate print call, so a Maesu of 2 sends the same label twice.
        For i As Integer = 1 To Maesu
            LabelPrinter.Print(barPrinter, pMethod, Label)
        Next
    End Sub

    Private Function SetupChecking(ByRef pMethod As Integer, ByRef Maesu As Integer, ByRef barPrinter As String, ByVal Weibgu As String, Optional ByVal prtTrue As Boolean = False) As Boolean
        Dim Lret As Boolean

        Dim Odat As String = ""
        Dim Lchk As String = ""

        ' The setting reads as "flag,count,method,printer". For example, "Y,2,2,P1" means
        ' auto-print on, two copies, method 2 and printer P1.
        Odat = modCommon.clientSetupRead("0002", "82")

        If Trim(Odat) = "" Then
            Lret = False
        Else
            Lchk = Mid(Odat, 1, 1)
            Maesu = 1
            ' Only the single character at position 3 is read as the copy count. If it is not a
            ' digit, the count stays 1.
            If IsNumeric(Mid(Odat, 3, 1)) = True Then
                Maesu = CInt(Mid(Odat, 3, 1))
            End If
            Dim varData As String() = Split(Odat, ",")
            ' With fewer than three comma fields the setting is unusable, and the function returns
            ' False.
            If UBound(varData) < 2 Then
                Lret = False
            Else
                ' Three fields is the layout without a method. The printer is taken from character
                ' 5 onward, the method defaults to 1, and the setting is saved back in four-field
                ' form, so "Y,3,P1" becomes "Y,3,1,P1".
                If UBound(varData) < 3 Then
                    pMethod = 1
                    barPrinter = Trim(Mid(Odat, 5))

                    Odat = Lchk
                    Odat = Odat & "," & Maesu
                    Odat = Odat & "," & pMethod
                    Odat = Odat & "," & barPrinter

                    modCommon.clientSetupSave("0002", "82", Odat)
                Else
                    ' Any method other than 2 falls back to 1, including text that Val reads as 0.
                    pMethod = CInt(Val(varData(2)))
                    If pMethod <> 2 Then
                        pMethod = 1
                    End If
                    barPrinter = varData(3)
                End If

                ' A reprint request forces True; otherwise a "Y" flag in either case decides. The
                ' ByRef outputs are filled even when the result is False.
                If prtTrue = False Then
                    If UCase(Lchk) = "Y" Then
                        prtTrue = True
                    End If
                End If

                Lret = prtTrue
            End If
        End If

        SetupChecking = Lret
    End Function

    ''' <summary>
    ''' Returns True only when a labbase row with index 'F' and code BarType exists and its
    ''' lb_enable trims to "1". A missing row gives False.
    ''' </summary>
    Private Function AutoEndCheck(ByVal BarType As String) As Boolean
        '자동 완료 체크
        Dim Lret As Boolean
        Dim iDt As New DataTable
        Dim iQry As String

        iQry = ""
        iQry = iQry & vbLf & "SELECT lb_enable"
        iQry = iQry & vbLf & "FROM labbase "
        iQry = iQry & vbLf & "WHERE lb_index = 'F' "
        iQry = iQry & vbLf & " AND lb_code = '" & SqlText(BarType) & "' "

        iDt = modCommon.My_SELECT(modCommon.myCon, iQry, modCommon.WSREC.DBDir)
        If iDt.Rows.Count = 0 Then
            Lret = False
        Else
            If Trim(iDt.Rows(0)("lb_enable") & "") = "1" Then
                Lret = True
            Else
                Lret = False
            End If
        End If
        iDt = Nothing

        AutoEndCheck = Lret
    End Function

    ''' <summary>
    ''' Sends each open blwait barcode of the visit to its instruments through SendToEquipment. If
    ''' there are no open rows, it does nothing.
    ''' </summary>
    Private Sub EqListAdd(ByVal bKey As GdKey, ByVal laTbl As String)
        Dim iDt As New DataTable
        Dim iQry As String
        Dim LaKey As String = ""
        Dim BarNO As String = ""
        Dim Elymd As String = ""
        Dim Eltime As String = ""

        ' These fields are trimmed and joined in a fixed order, and SendToEquipment writes the
        ' result to eqwait, so changing the order changes what is stored.
        LaKey = Trim(bKey.Saup) & "," & Trim(bKey.Weibgu) & "," &
                Trim(bKey.Chart) & "," & Trim(bKey.Yuhyung) & "," &
                Trim(bKey.Jinchal) & "," & Trim(bKey.Ymd) & "," &
                Trim(bKey.Gubun) & "," & Trim(bKey.SebuGubun)

        iQry = ""
        ' Rows already ended ('1') are skipped, so running this again only sends barcodes not yet
        ' sent, in barcode order.
        iQry = iQry & vbLf & "SELECT * FROM blwait "
        iQry = iQry & vbLf & "WHERE bw_ymd = '" & SqlText(bKey.Ymd) & "' "
        iQry = iQry & vbLf & "  AND bw_gdauto = " & bKey.gdAuto & " "
        iQry = iQry & vbLf & "  AND bw_end <> '1' "
        iQry = iQry & vbLf & "ORDER BY bw_barno ASC "

        iDt = modCommon.My_SELECT(modCommon.myCon, iQry, modCommon.WSREC.DBDir)
        If iDt.Rows.Count > 0 Then
            ' One date is shared by every barcode in this run, while the time is taken afresh for
            ' each barcode and again for each instrument inside SendToEquipment.
            Elymd = Format(Date.Now, "yyyyMMdd")
            For ix = 0 To iDt.Rows.Count - 1
                BarNO = Trim(iDt.Rows(ix)("bw_barno") & "")

                Eltime = Format(Date.Now, "HHmmss")
                SendToEquipment(bKey, laTbl, BarNO, LaKey, Elymd, Eltime)
            Next
        End If

        iDt = Nothing
    End Sub

    Private Sub SendToEquipment(ByVal LKey As GdKey, ByVal laTbl As String, ByVal BarNO As String, ByVal LaKey As String, ByVal Elymd As String, ByVal Eltime As String)
        Dim iDt As New DataTable
        Dim rDt As New DataTable
        Dim iQry As String
        Dim EqNo As Integer = 0
        Dim SeType As String = ""
        Dim MidCode As String = ""

        iQry = ""
        ' The blwait row is closed before any instrument row is queued. It therefore ends up
        ' marked as ended even when the la table has no instrument rows for this barcode.
        iQry = iQry & vbLf & "UPDATE blwait SET "
        iQry = iQry & vbLf & "      bw_end = '1' "
        iQry = iQry & vbLf & "WHERE bw_ymd = '" & SqlText(LKey.Ymd) & "' "
        iQry = iQry & vbLf & "  AND bw_barno = '" & SqlText(BarNO) & "' "
        iQry = iQry & vbLf & "  AND bw_gdauto = " & LKey.gdAuto & " "

        modCommon.My_EXECUTE(modCommon.myCon, iQry, modCommon.WSREC.DBDir)

        iQry = ""
        iQry = iQry & vbLf & "SELECT DISTINCT la_barno, la_equipno, la_sampletype, la_midcode"
        ' laTbl is inserted as a table name without escaping, so the caller has to supply the
        ' table name itself, as BlWaitCancel does with its monthly name.
        iQry = iQry & vbLf & "FROM " & laTbl & " "
        iQry = iQry & vbLf & "WHERE la_gdauto = " & LKey.gdAuto & " "
        iQry = iQry & vbLf & "  AND la_barno = '" & SqlText(BarNO) & "' "
        ' Only rows assigned to an instrument and not discontinued are taken. If one instrument
        ' appears with two sample types, the existence check below keeps only the first row, in
        ' la_equipno order.
        iQry = iQry & vbLf & "  AND la_equipno > 0 "
        iQry = iQry & vbLf & "  AND la_dc <> '1' "
        iQry = iQry & vbLf & "ORDER BY la_equipno ASC "

        iDt = modCommon.My_SELECT(modCommon.myCon, iQry, modCommon.WSREC.DBDir)
        If iDt.Rows.Count > 0 Then
            For ix = 0 To iDt.Rows.Count - 1
                EqNo = CInt(iDt.Rows(ix)("la_equipno"))
                SeType = Trim(iDt.Rows(ix)("la_sampletype") & "")
                MidCode = Trim(iDt.Rows(ix)("la_midcode") & "")
                Eltime = Format(Date.Now, "HHmmss")

                iQry = ""
                iQry = iQry & vbLf & "SELECT ew_barno"
                iQry = iQry & vbLf & "FROM eqwait "
                iQry = iQry & vbLf & "WHERE ew_ymd = '" & SqlText(LKey.Ymd) & "' "
                iQry = iQry & vbLf & "  AND ew_equipno = " & EqNo & " "
                iQry = iQry & vbLf & "  AND ew_barno = '" & SqlText(BarNO) & "' "
                iQry = iQry & vbLf & "  AND ew_gdauto = " & LKey.gdAuto & " "

                rDt = modCommon.My_SELECT(modCommon.myCon, iQry, modCommon.WSREC.DBDir)
                ' The check on date, instrument, barcode and gdAuto stops a rerun from adding a
                ' second queue entry for the same instrument.
                If rDt.Rows.Count = 0 Then
                    iQry = ""
                    ' The 25 values are positional and must follow eqwait's column order. Adding
                    ' or reordering a column in that table means changing this list.
                    iQry = iQry & vbLf & "REPLACE INTO eqwait"
                    iQry = iQry & vbLf & "VALUES "
                    iQry = iQry & vbLf & "    ( '" & SqlText(LKey.Ymd) & "', " & EqNo & ", '" & SqlText(BarNO) & "', " & LKey.gdAuto & ", '" & SqlText(SeType) & "', '" & SqlText(MidCode) & "', '" & SqlText(LaKey) & "', ''"
                    iQry = iQry & vbLf & "    , '" & SqlText(Elymd) & "', '" & SqlText(Eltime) & "', '', '', '', '', '0', '0', '" & SqlText(LKey.Suname) & "', '" & SqlText(LKey.Sex) & "', '" & SqlText(LKey.Nai) & "'"
                    iQry = iQry & vbLf & "    , '', '', '', '', '', '' ) "

                    modCommon.My_EXECUTE(modCommon.myCon, iQry, modCommon.WSREC.DBDir)
                End If
            Next
        End If

        iDt = Nothing
        rDt = Nothing
    End Sub

    ''' <summary>
    ''' Prints every barlist barcode of the visit in barcode order. Passing True ignores the
    ''' auto-print flag, but a valid 0002/82 setting is still required.
    ''' </summary>
    Private Sub BarCodeCheck(ByVal LKey As GdKey)
        Dim iDt As New DataTable
        Dim LaKey As String = ""
        Dim iQry As String
        Dim bcNo As String = ""

        LaKey = Trim(LKey.Saup) & "," & Trim(LKey.Weibgu) & "," &
                Trim(LKey.Chart) & "," & Trim(LKey.Yuhyung) & "," &
                Trim(LKey.Jinchal) & "," & Trim(LKey.Ymd) & "," &
                Trim(LKey.Gubun) & "," & Trim(LKey.SebuGubun)


        iQry = ""
        iQry = iQry & vbLf & "SELECT * "
        iQry = iQry & vbLf & "FROM barlist "
        iQry = iQry & vbLf & "WHERE bar_ymd = '" & SqlText(LKey.Ymd) & "' "
        iQry = iQry & vbLf & "  AND bar_gdauto = " & LKey.gdAuto & " "
        iQry = iQry & vbLf & "ORDER BY bar_barno ASC "

        iDt = modCommon.My_SELECT(modCommon.myCon, iQry, modCommon.WSREC.DBDir)
        If iDt.Rows.Count > 0 Then
            For ix = 0 To iDt.Rows.Count - 1
                bcNo = Trim(iDt.Rows(ix)("bar_barno") & "")

                BarCodePrint(bcNo, LKey, True)
            Next
        End If

        iDt = Nothing
    End Sub

    Private Sub BlWaitCancel(ByVal SKey As GdKey)
        Dim iDt As New DataTable
        Dim rDt As New DataTable
        Dim LaKey As String = ""
        Dim lNo As String = ""
        Dim iQry As String
        Dim LaTbl As String = ""
        Dim bcNo As String = ""

        ' The user must confirm first; answering No leaves everything unchanged.
        If modCommon.Msg(SKey.Suname & "님의 채혈을 취소하시겠습니까?", MessageBoxButtons.YesNo) = DialogResult.No Then
            Return
        End If

        LaKey = Trim(SKey.Saup) & "," & Trim(SKey.Weibgu) & "," &
                Trim(SKey.Chart) & "," & Trim(SKey.Yuhyung) & "," &
                Trim(SKey.Jinchal) & "," & Trim(SKey.Ymd) & "," &
                Trim(SKey.Gubun) & "," & Trim(SKey.SebuGubun)

        ' The la table name is "la" plus the first six characters of Ymd, so each year-month
        ' prefix selects its own table.
        LaTbl = "la" & Mid(SKey.Ymd, 1, 6)

        iQry = ""
        iQry = iQry & vbLf & "SELECT ew_gdauto "
        iQry = iQry & vbLf & "FROM eqwait "
        iQry = iQry & vbLf & "WHERE ew_ymd = '" & SqlText(SKey.Ymd) & "' "
        iQry = iQry & vbLf & " AND ew_gdauto = " & SKey.gdAuto & " "
        ' An eqwait row whose ew_end is not '0' refuses the whole cancel before any row is
        ' changed.
        iQry = iQry & vbLf & " AND ew_end <> '0' "

        iDt = modCommon.My_SELECT(modCommon.myCon, iQry, modCommon.WSREC.DBDir)
        If iDt.Rows.Count > 0 Then
            modCommon.Msg(SKey.Suname & "님의 검사가 진행중이거나 완료된 검체가 있습니다.!!" & vbCrLf & "접수취소 할수 없습니다.!!")
            Return
        End If

        iQry = ""
        ' Clears the reception fields on the visit's gd03 rows that are not discontinued.
        iQry = iQry & vbLf & "UPDATE gd03 SET "
        iQry = iQry & vbLf & "      gd_jupchk = '0'"
        iQry = iQry & vbLf & "    , gd_jupymd = ''"
        iQry = iQry & vbLf & "    , gd_juptime = ''"
        iQry = iQry & vbLf & "    , gd_jusername = '' "
        iQry = iQry & vbLf & "WHERE gd_auto = " & SKey.gdAuto & ""
        iQry = iQry & vbLf & "  AND gd_ymd = '" & SqlText(SKey.Ymd) & "'"
        iQry = iQry & vbLf & "  AND gd_dc <> '1' "

        modCommon.My_EXECUTE(modCommon.myCon, iQry, modCommon.WSREC.DBDir)

        iQry = ""
        iQry = iQry & vbLf & "DELETE FROM eqwait "
        iQry = iQry & vbLf & "WHERE ew_ymd = '" & SqlText(SKey.Ymd) & "' "
        iQry = iQry & vbLf & "  AND ew_gdauto = " & SKey.gdAuto & " "

        modCommon.My_EXECUTE(modCommon.myCon, iQry, modCommon.WSREC.DBDir)

        ' Barcodes are read from blwait before it is deleted at the end. In the opposite order,
        ' the la rows would never be reset.
        iQry = ""
        iQry = iQry & vbLf & "SELECT bw_barno FROM blwait "
        iQry = iQry & vbLf & "WHERE bw_ymd = '" & SqlText(SKey.Ymd) & "' "
        iQry = iQry & vbLf & "  AND bw_gdauto = " & SKey.gdAuto & " "

        iDt = modCommon.My_SELECT(modCommon.myCon, iQry, modCommon.WSREC.DBDir)
        If iDt.Rows.Count > 0 Then
            For ix = 0 To iDt.Rows.Count - 1
                bcNo = Trim(iDt.Rows(ix)("bw_barno") & "")

                iQry = ""
                ' For each barcode, clears the finish date, operator fields and la_etc3, and sets
                ' la_etc4 back to '0'.
                iQry = iQry & vbLf & "UPDATE " & LaTbl & " SET "
                iQry = iQry & vbLf & "      la_finishymd = ''"
                iQry = iQry & vbLf & "    , la_opdate = ''"
                iQry = iQry & vbLf & "    , la_opuser = ''"
                iQry = iQry & vbLf & "    , la_etc3 = ''"
                iQry = iQry & vbLf & "    , la_etc4 = '0' "
                iQry = iQry & vbLf & "WHERE la_gdauto = " & SKey.gdAuto & " "
                iQry = iQry & vbLf & "  AND la_barno = '" & SqlText(bcNo) & "' "
                iQry = iQry & vbLf & "  AND la_dc <> '1' "

                modCommon.My_EXECUTE(modCommon.myCon, iQry, modCommon.WSREC.DBDir)

            Next
        End If

        iDt = Nothing
        rDt = Nothing

        iQry = ""
        ' Removes every blwait row of the visit, whether ended or not, so EqListAdd finds nothing
        ' left to send.
        iQry = iQry & vbLf & "DELETE FROM blwait "
        iQry = iQry & vbLf & "WHERE bw_ymd = '" & SqlText(SKey.Ymd) & "' "
        iQry = iQry & vbLf & "  AND bw_gdauto = '" & SKey.gdAuto & "' "

        modCommon.My_EXECUTE(modCommon.myCon, iQry, modCommon.WSREC.DBDir)
    End Sub
End Class
