Namespace Global.pelnodexModCommon

    ''' <summary>
    ''' Opens the screens of the maker's other modules from the side menu. Those screens are not
    ''' part of this module: each opens a plain stand-in window with its title and the values it was
    ''' handed. 채혈업무 opens the project's own frmByBlood; 입퇴원조회 lists the admissions and hands
    ''' the chosen one (chart, insurance type, admission day) to the caller.
    ''' </summary>
    Public NotInheritable Class FormManager

        ''' <summary>
        ''' Every Show method below except Show채혈업무 and Show입퇴원조회 lands here. It builds a
        ''' ComPublic.StandInForm titled with the screen name and passes ShowArgs the name prefixed
        ''' with "Show", together with the caller's arguments. For example, Open("Kardex", args)
        ''' passes "ShowKardex", which is the name of the public method that called it. Show is
        ''' modeless, so control returns to the caller at once and several such windows can be open
        ''' together.
        ''' </summary>
        Private Shared Sub Open(title As String, args() As Object)
            Dim f As New ComPublic.StandInForm(title)
            f.ShowArgs("Show" & title, args)
            f.Show()
        End Sub

        ''' <summary>
        ''' Opens the project's own dradeLor.frmByBlood without blocking. Before the form is shown,
        ''' the initializer hands it the current user record and an anonymous object whose HanBang
        ''' is False.
        ''' </summary>
        Public Shared Sub Show채혈업무(user As pelnodexVarSetup.clsVarSetup.userRecord)
            Dim f As New dradeLor.frmByBlood With {.CurrentUser = user, .Public_Main = New With {.HanBang = False}}
            f.Show()
        End Sub

        ''' <summary>
        ''' Builds the admissions picker in code rather than from a designer form. The modal flag
        ''' only decides between ShowDialog and Show. The selected callback may be Nothing: a
        ''' double-click then just closes the window and nothing is reported.
        ''' </summary>
        Public Shared Sub Show입퇴원조회(modal As Boolean, selected As Action(Of Tuple(Of String, String, String)))
            Dim f As New Form With {.Text = "입퇴원조회", .Size = New Size(560, 420), .StartPosition = FormStartPosition.CenterScreen}
            Dim lv As New ListView With {.Dock = DockStyle.Fill, .View = View.Details, .FullRowSelect = True}
            ' Five columns of 100 pixels each take 500 pixels, which fits inside the 560-pixel
            ' window width. Their order fixes the SubItems indexes that the double-click handler
            ' reads.
            For Each h In {"차트", "성명", "보험", "입원일", "퇴원일"}
                lv.Columns.Add(h, 100)
            Next
            ' The LEFT JOIN keeps admissions that have no matching wj row, so those rows show an
            ' empty name. The rows are sorted by admission day, newest first, with chart number as
            ' the tie-break. At most 500 rows are loaded, so older admissions never appear in the
            ' list.
            Dim sql As String = "SELECT it_chart, wj_suname, it_yuhyung, it_ibymd, it_teymd FROM it LEFT JOIN wj ON wj_chart = it_chart ORDER BY it_ibymd DESC, it_chart LIMIT 500"
            For Each r As DataRow In modCommon.My_SELECT(modCommon.myCon, sql, modCommon.WSREC.DBDir).Rows
                ' Appending "" before Trim turns a null field into an empty string, so every cell
                ' gets text. The cells are added in the same order as the columns.
                lv.Items.Add(New ListViewItem({Trim(r(0) & ""), Trim(r(1) & ""), Trim(r(2) & ""), Trim(r(3) & ""), Trim(r(4) & "")}))
            Next
            AddHandler lv.DoubleClick, Sub()
                                           ' A double-click that leaves no row selected returns
                                           ' without closing the window or calling back.
                                           If lv.SelectedItems.Count = 0 Then Exit Sub
                                           Dim it = lv.SelectedItems(0)
                                           ' The window closes before the callback runs. In the
                                           ' modal case the callback still runs inside this
                                           ' handler, before ShowDialog returns control to the
                                           ' code that opened the window.
                                           f.Close()
                                           ' The tuple is built from SubItems 0, 2 and 3, which
                                           ' are the 차트, 보험 and 입원일 columns. The name in column 1
                                           ' and the discharge day in column 4 are not handed
                                           ' back.
                                           selected?.Invoke(Tuple.Create(it.SubItems(0).Text, it.SubItems(2).Text, it.SubItems(3).Text))
                                       End Sub
            f.Controls.Add(lv)
            If modal Then f.ShowDialog() Else f.Show()
        End Sub

        ''' <summary>
        ''' Each Show method from here down forwards its ParamArray unchanged to Open with a fixed
        ''' title. Calling one with no arguments passes Open an empty array rather than Nothing.
        ''' </summary>
        Public Shared Sub ShowDRG점검표(ParamArray args() As Object)
            Open("DRG점검표", args)
        End Sub
        Public Shared Sub ShowGroupPsyTherapy(ParamArray args() As Object)
            Open("GroupPsyTherapy", args)
        End Sub
        Public Shared Sub ShowKardex(ParamArray args() As Object)
            Open("Kardex", args)
        End Sub
        Public Shared Sub ShowSinglePsyTherapy(ParamArray args() As Object)
            Open("SinglePsyTherapy", args)
        End Sub
        Public Shared Sub ShowWorkList(ParamArray args() As Object)
            Open("WorkList", args)
        End Sub
        Public Shared Sub Show간호력정신과(ParamArray args() As Object)
            Open("간호력정신과", args)
        End Sub
        Public Shared Sub Show검사결과(ParamArray args() As Object)
            Open("검사결과", args)
        End Sub
        Public Shared Sub Show격리강박리스트(ParamArray args() As Object)
            Open("격리강박리스트", args)
        End Sub
        Public Shared Sub Show물리치료스케줄현황(ParamArray args() As Object)
            Open("물리치료스케줄현황", args)
        End Sub
        Public Shared Sub Show발병일리스트(ParamArray args() As Object)
            Open("발병일리스트", args)
        End Sub
        Public Shared Sub Show방사선결과(ParamArray args() As Object)
            Open("방사선결과", args)
        End Sub
        Public Shared Sub Show병동기록지(ParamArray args() As Object)
            Open("병동기록지", args)
        End Sub
        Public Shared Sub Show병실현황(ParamArray args() As Object)
            Open("병실현황", args)
        End Sub
        Public Shared Sub Show예약현황조회(ParamArray args() As Object)
            Open("예약현황조회", args)
        End Sub
        Public Shared Sub Show오더월별리스트(ParamArray args() As Object)
            Open("오더월별리스트", args)
        End Sub
        Public Shared Sub Show오더일자별리스트(ParamArray args() As Object)
            Open("오더일자별리스트", args)
        End Sub
        Public Shared Sub Show외출외박리스트(ParamArray args() As Object)
            Open("외출외박리스트", args)
        End Sub
        Public Shared Sub Show위탁검사결과조회(ParamArray args() As Object)
            Open("위탁검사결과조회", args)
        End Sub
        Public Shared Sub Show위탁검사전송(ParamArray args() As Object)
            Open("위탁검사전송", args)
        End Sub
        Public Shared Sub Show유치도뇨관삽입관리(ParamArray args() As Object)
            Open("유치도뇨관삽입관리", args)
        End Sub
        Public Shared Sub Show일자별환자기록(ParamArray args() As Object)
            Open("일자별환자기록", args)
        End Sub
        Public Shared Sub Show입퇴원간호기록지(ParamArray args() As Object)
            Open("입퇴원간호기록지", args)
        End Sub
        Public Shared Sub Show입퇴원등록(ParamArray args() As Object)
            Open("입퇴원등록", args)
        End Sub
        Public Shared Sub Show전동전실리스트(ParamArray args() As Object)
            Open("전동전실리스트", args)
        End Sub
        Public Shared Sub Show정신치료기록조회(ParamArray args() As Object)
            Open("정신치료기록조회", args)
        End Sub
        Public Shared Sub Show지시오더리스트(ParamArray args() As Object)
            Open("지시오더리스트", args)
        End Sub
        Public Shared Sub Show지원실결과리스트(ParamArray args() As Object)
            Open("지원실결과리스트", args)
        End Sub
        Public Shared Sub Show지원실별집계(ParamArray args() As Object)
            Open("지원실별집계", args)
        End Sub
        Public Shared Sub Show쪽지(ParamArray args() As Object)
            Open("쪽지", args)
        End Sub
        Public Shared Sub Show처방추가삭제메세지(ParamArray args() As Object)
            Open("처방추가삭제메세지", args)
        End Sub
        Public Shared Sub Show처치코드등록(ParamArray args() As Object)
            Open("처치코드등록", args)
        End Sub
        Public Shared Sub Show통증리스트(ParamArray args() As Object)
            Open("통증리스트", args)
        End Sub
        Public Shared Sub Show환자기본점검표(ParamArray args() As Object)
            Open("환자기본점검표", args)
        End Sub
        Public Shared Sub Show환자별그룹(ParamArray args() As Object)
            Open("환자별그룹", args)
        End Sub
        Public Shared Sub Show환자별물리치료스케줄현황(ParamArray args() As Object)
            Open("환자별물리치료스케줄현황", args)
        End Sub
        Public Shared Sub Show환자체크리스트(ParamArray args() As Object)
            Open("환자체크리스트", args)
        End Sub
        Public Shared Sub ShowBST(ParamArray args() As Object)
            Open("BST", args)
        End Sub
        Public Shared Sub ShowBatch(ParamArray args() As Object)
            Open("Batch", args)
        End Sub
        Public Shared Sub ShowFixedForm(ParamArray args() As Object)
            Open("FixedForm", args)
        End Sub
        ''' <summary>
        ''' The title string is the only thing that tells these wrappers apart, so renaming one
        ''' changes both the window title and the "Show" name that Open passes to ShowArgs.
        ''' </summary>
        Public Shared Sub ShowNhic(ParamArray args() As Object)
            Open("Nhic", args)
        End Sub
        Public Shared Sub ShowPatientScreen(ParamArray args() As Object)
            Open("PatientScreen", args)
        End Sub
        Public Shared Sub Show마약향정출력(ParamArray args() As Object)
            Open("마약향정출력", args)
        End Sub
        Public Shared Sub Show일괄입력(ParamArray args() As Object)
            Open("일괄입력", args)
        End Sub
        Public Shared Sub Show전송간호기록확인(ParamArray args() As Object)
            Open("전송간호기록확인", args)
        End Sub
        Public Shared Sub Show지참약(ParamArray args() As Object)
            Open("지참약", args)
        End Sub
        Public Shared Sub Show처방바코드출력(ParamArray args() As Object)
            Open("처방바코드출력", args)
        End Sub
        Public Shared Sub Show치매검사(ParamArray args() As Object)
            Open("치매검사", args)
        End Sub
        ''' <summary>
        ''' Adding another screen here means adding one more wrapper with its own title. Open needs
        ''' no change for it.
        ''' </summary>
        Public Shared Sub Show환자안전사고보고(ParamArray args() As Object)
            Open("환자안전사고보고", args)
        End Sub
    End Class

End Namespace
