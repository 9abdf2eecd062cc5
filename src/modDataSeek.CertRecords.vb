' Turns stored record index, code and action-type values into display names, and defines the
' record structures used for history, certificate-log and clinical-record data. Most index and
' code names come from fixed Select Case tables. Two index values instead query the database: one
' reads certificateform by form code and date, and the other reads mrform from the emr store.
' certCodeNameSeek is the entry point that dispatches on the index value and calls those two query
' functions. ToDataTable is a separate reflection helper that turns any list into a DataTable with
' one column per public property.
Imports pelnodexCalculateStructure.clsCalculateStructure
Imports pelnodexModCommon.modCommon
Imports MySql.Data.MySqlClient

Partial Module modDataSeek

#Region "기본값"
    ''' <summary>
    ''' A flat record of text fields plus two sequence numbers and a Dup count. Call Initialize
    ''' before use, because the String fields of a new instance start as Nothing rather than as
    ''' empty strings.
    ''' </summary>
    Public Structure ddHistoryRecord
        Dim Saup As String
        Dim Weibgu As String
        Dim Chart As String
        Dim Yuhyung As String
        Dim Jinchal As String
        Dim Ymd As String
        Dim Dup As Integer
        Dim Chojae As String
        Dim Gubun As String
        Dim Code As String
        Dim Myung As String
        Dim Ilto As String
        Dim Haesu As String
        Dim Chongto As String
        Dim Yongbup As String
        Dim Gupyeo As String
        Dim Yewe As String
        Dim Gyobu As String
        Dim Username As String
        Dim Chamgo As String

        Dim hCode As String         '수가코드
        Dim mCode As String         '재료코드
        Dim Seq As Long           '등록순번
        Dim mcSeq As Long           '재료순번
        Dim Etc1 As String          '비고
        Dim Etc2 As String
        Dim Etc3 As String
        Dim Etc4 As String
        Dim Etc5 As String
        Dim Basis As String         '산정기준
        Dim seCode As String        '외국인 코드
        Dim Chim As String
        Dim Hyul1 As String
        Dim Hyul2 As String
        Dim Hyul3 As String
        Dim chojaeName As String
        Dim weibName As String
        Dim yuhyungName As String
        Dim Tag As String
        ''' <summary>
        ''' Sets every string field to "" and the numeric fields to zero. A field added to the
        ''' structure must also be reset here, or it keeps Nothing or whatever value it held before.
        ''' </summary>
        Public Sub Initialize()

            Saup = ""
            Weibgu = ""
            Chart = ""
            Yuhyung = ""
            Jinchal = ""
            Ymd = ""
            Dup = 0
            Chojae = ""
            Gubun = ""
            Code = ""
            Myung = ""
            Ilto = ""
            Haesu = ""
            Chongto = ""
            Yongbup = ""
            Gupyeo = ""
            Yewe = ""
            Gyobu = ""
            Username = ""
            Chamgo = ""

            hCode = ""         '수가코드
            mCode = ""         '재료코드
            Seq = 0           '등록순번
            mcSeq = 0           '재료순번
            Etc1 = ""          '비고
            Etc2 = ""
            Etc3 = ""
            Etc4 = ""
            Etc5 = ""
            Basis = ""         '산정기준
            seCode = ""        '외국인 코드
            Chim = ""
            Hyul1 = ""
            Hyul2 = ""
            Hyul3 = ""
            chojaeName = ""
            weibName = ""
            yuhyungName = ""
            Tag = ""
        End Sub
    End Structure
#End Region

    ''' <summary>
    ''' Maps a trimmed two-character index value to its category name. Anything outside the seven
    ''' listed values, including an empty string, returns the unregistered label rather than an
    ''' empty string.
    ''' </summary>
    Function certIndexNameSeek(ecIndex As String) As String
        Dim ResultStr As String = ""
        Select Case Trim(ecIndex)
            Case "01" : ResultStr = "진료기록"
            Case "02" : ResultStr = "간호기록"
            Case "03" : ResultStr = "지원실기록"
            Case "04" : ResultStr = "제증명"
            Case "05" : ResultStr = "EMR서식"
            Case "06" : ResultStr = "사회사업실"
            Case "07" : ResultStr = "공통서식"
            Case Else : ResultStr = "미등록"
        End Select
        Return ResultStr
    End Function

    ''' <summary>
    ''' Returns the form name of the newest version dated on or before Ymd, or an empty string when
    ''' no version qualifies.
    ''' </summary>
    Function certificateNameSeek(cfForm As String, Ymd As String) As String
        '제증명서류명 찾기
        '!! Parameter !!
        'cfForm     :   서류코드
        'Ymd        :   날짜, 서류코드가 존재하지 않으면 해당일자의 최근 서류코드를 읽어준다.
        '-----
        Dim SqlStr As String = ""
        Dim dTbl As DataTable
        Dim resultStr As String

        SqlStr = " SELECT cf_formname FROM certificateform "
        ' Appending "" turns a Nothing argument into an empty string before escaping, and escaping
        ' stops a quote inside the code from ending the SQL literal.
        SqlStr = SqlStr & " WHERE cf_form = '" & MySqlHelper.EscapeString(cfForm & "") & "' "
        ' Ymd is sent as a quoted string. certCodeNameSeek always supplies it in yyyyMMdd form,
        ' either as given or defaulted to today.
        SqlStr = SqlStr & " AND cf_version <= '" & MySqlHelper.EscapeString(Ymd & "") & "' "
        ' Descending order puts the latest qualifying version first. For example, with versions
        ' stamped at two past dates and one future date, the later past version becomes row 0 and
        ' the future one is excluded by the filter above.
        SqlStr = SqlStr & " ORDER BY cf_version DESC "

        dTbl = My_SELECT(myCon, SqlStr, WSREC.DBDir)

        ' No matching row yields an empty name rather than an exception from reading row 0.
        If dTbl.Rows.Count < 1 Then
            resultStr = ""
        Else
            resultStr = Trim(dTbl.Rows(0).Item("cf_formname") & "")
        End If

        Return resultStr
    End Function

    ''' <summary>
    ''' Looks up the EMR form name by code alone, querying the emr store rather than the directory
    ''' that certificateNameSeek uses. Returns an empty string when the code is not found.
    ''' </summary>
    Function emrFormNameSeek(mrfCode As String, Ymd As String) As String
        'EMR서식명 찾기
        Dim SqlStr As String = ""
        Dim dTbl As DataTable
        Dim resultStr As String

        SqlStr = " SELECT mrf_name FROM mrform "
        SqlStr = SqlStr & " WHERE mrf_code = '" & MySqlHelper.EscapeString(mrfCode & "") & "' "

        dTbl = My_SELECT(myCon, SqlStr, "emr")

        If dTbl.Rows.Count < 1 Then
            resultStr = ""
        Else
            resultStr = Trim(dTbl.Rows(0).Item("mrf_name") & "")
        End If

        Return resultStr
    End Function

    ''' <summary>
    ''' Resolves the display name of a record code within its index category. For the 01, 02, 03, 07
    ''' and 09 tables, an unmatched code leaves tmpCodeName at its initial empty string, so the
    ''' result is "".
    ''' </summary>
    Function certCodeNameSeek(ecIndex As String, ecCode As String, Optional Ymd As String = "") As String
        Dim ResultStr As String = ""
        Dim tmpIndexName As String = ""
        Dim tmpCodeName As String = ""
        Select Case Trim(ecIndex)
            Case "01"
                Select Case Trim(ecCode)
                    Case "01" : tmpCodeName = "진료기록지"
                    Case "02" : tmpCodeName = "경과기록지"
                    Case "03" : tmpCodeName = "의사지시기록지"
                    Case "04" : tmpCodeName = "수술경과기록"
                    Case "05" : tmpCodeName = "수술간호기록"
                    Case "06" : tmpCodeName = "초진차트"
                    Case "11" : tmpCodeName = "한방진료기록지"
                    Case "12" : tmpCodeName = "한방경과기록지"
                    Case "13" : tmpCodeName = "한방의사지시기록지"
                End Select
                ResultStr = tmpCodeName

            Case "02"
                Select Case Trim(ecCode)
                    Case "01" : tmpCodeName = "간호기록지"
                    Case "02" : tmpCodeName = "VitalSign"
                    Case "03" : tmpCodeName = "투약주사기록"
                    Case "51" : tmpCodeName = "장기요양점검표"
                    Case "52" : tmpCodeName = "폐렴점검표"
                    Case "53" : tmpCodeName = "패혈증점검표"
                End Select
                ResultStr = tmpCodeName

            Case "03"
                Select Case Trim(ecCode)
                    Case "10" : tmpCodeName = "약국처리기록"
                    Case "20" : tmpCodeName = "주사실처리기록"
                    Case "30" : tmpCodeName = "장기요양점검표"
                    Case "40" : tmpCodeName = "물리치료실처리기록"
                    Case "41" : tmpCodeName = "물리치료실경과기록"
                    Case "50" : tmpCodeName = "방사선실처리기록"
                    Case "90" : tmpCodeName = "방사선판독기록"
                    Case "A0" : tmpCodeName = "영양실처리기록"
                    Case "B0" : tmpCodeName = "투석실처리기록"
                    Case "C0" : tmpCodeName = "검안실처리기록"
                End Select
                ResultStr = tmpCodeName

            Case "04"
                ' Certificate names are versioned, so a blank Ymd falls back to today's date in
                ' yyyyMMdd form, and the version in force today is used.
                tmpCodeName = certificateNameSeek(ecCode, If(Trim(Ymd) = "", Format(Now, "yyyyMMdd"), Ymd))
                ResultStr = tmpCodeName

            Case "05"
                ' The same today-or-given date is passed on, so both database-backed categories
                ' receive their date argument in one format.
                tmpCodeName = emrFormNameSeek(ecCode, If(Trim(Ymd) = "", Format(Now, "yyyyMMdd"), Ymd))
                ResultStr = tmpCodeName

            Case "06"
                ' UCase makes these prefixed codes case-insensitive, so "nn001" matches the same
                ' entry as "NN001". The code is not trimmed in this branch.
                Select Case UCase(ecCode)
                    Case "NN001" : tmpCodeName = "개인정신치료I"
                    Case "NN002" : tmpCodeName = "개인정신치료II"
                    Case "NN003" : tmpCodeName = "개인정신치료III"
                    Case "NN004" : tmpCodeName = "개인정신치료IV"
                    Case "NN005" : tmpCodeName = "개인정신치료V"
                    Case "NN011" : tmpCodeName = "개인정신치료(지지요법)"
                    Case "NN012" : tmpCodeName = "개인정신치료(심층분석요법)"
                    Case "NN013" : tmpCodeName = "개인정신치료(집중요법)"
                    Case "NN021" : tmpCodeName = "일반집단정신치료"
                    Case "NN022" : tmpCodeName = "분석집단정신치료"
                    Case "NN023" : tmpCodeName = "집단정신치료(정신치료극)"
                    Case "NN040" : tmpCodeName = "작업및 오락요법"
                    Case "NN050" : tmpCodeName = "격리강박기록지"
                    Case Else : tmpCodeName = Nothing
                End Select
                ResultStr = tmpCodeName

            Case "07"
                Select Case UCase(ecCode)
                    Case "10" : tmpCodeName = "낙상위험도평가도구"
                    Case "11" : tmpCodeName = "낙상사고발생보고서"
                    Case "20" : tmpCodeName = "욕창위험도평가기록지"
                    Case "30" : tmpCodeName = "통증정도평가기록지"
                    Case "40" : tmpCodeName = "MMSE"
                    Case "50" : tmpCodeName = "GDS"
                    Case "60" : tmpCodeName = "CDR"
                    Case "70" : tmpCodeName = "중증도판정도구"
                    Case "80" : tmpCodeName = "사용자서식"
                End Select
                ResultStr = tmpCodeName

            Case "09"
                ' This branch compares ecCode exactly, without trimming or case folding, so " 00"
                ' or "00 " does not match.
                Select Case ecCode
                    Case "00" : tmpCodeName = "TabletPC(초진)"
                    Case "01" : tmpCodeName = "TabletPC(경과)"
                End Select
                ResultStr = tmpCodeName
            ' An empty or unlisted index returns an empty string, whereas certIndexNameSeek
            ' returns a label for unknown indexes.
            Case ""
                ResultStr = ""
            Case Else
                ResultStr = ""
        End Select

        certCodeNameSeek = ResultStr

    End Function

    ''' <summary>
    ''' Maps a trimmed two-character action code to its action name. Any other value, including a
    ''' single-digit form such as "1", returns an empty string.
    ''' </summary>
    Function certTypeNameSeek(ecType As String) As String
        Dim resultStr As String = ""
        Dim typeName As String = ""

        Select Case Trim(ecType)
            Case "01" : typeName = "최초입력"
            Case "02" : typeName = "조회"
            Case "03" : typeName = "수정"
            Case "04" : typeName = "삭제"
            Case "05" : typeName = "인쇄"
            Case Else
                typeName = ""
        End Select
        certTypeNameSeek = typeName
    End Function

    ''' <summary>
    ''' Builds a DataTable whose columns are the public properties of T, in the order GetProperties
    ''' returns them, and adds one row per item.
    ''' </summary>
    Public Function ToDataTable(Of T)(items As List(Of T)) As DataTable
        ' A Nothing or empty list returns this table with no columns and no rows.
        Dim resultTable = New DataTable()

        'Return empty table
        If items Is Nothing OrElse items.Count = 0 Then Return resultTable

        'Get all the properties
        Dim Props = GetType(T).GetProperties()

        ' A Nullable property gets a column of its underlying type, since DataTable columns do not
        ' accept Nullable(Of T). For example, an Integer? property becomes an Integer column.
        ' Non-nullable types pass through unchanged because GetUnderlyingType returns Nothing for
        ' them.
        For Each prop As Reflection.PropertyInfo In Props
            'Defining type of data column gives proper data table 
            'Setting column names to property names. e.g.: Property name='Name'; Column name='Name'
            resultTable.Columns.Add(prop.Name, If(Nullable.GetUnderlyingType(prop.PropertyType), prop.PropertyType))
        Next

        For Each item As T In items
            ' Values are read through the same Props array that created the columns, so each value
            ' lands in the column with the same index.
            Dim values = Props.Select(Function(p) p.GetValue(item, Nothing)).ToArray()
            resultTable.Rows.Add(values)
        Next

        Return resultTable
    End Function

    ''' <summary>
    ''' A log entry for one access to a record, holding who, where and what action, plus the
    ''' encryption and document-grade details.
    ''' </summary>
    Public Structure certTableRecord     '제증명 기록
        Dim Auto As Double
        Dim DateC As String
        Dim Saup As String
        Dim Weibgu As String
        Dim Index As String
        Dim Code As String
        Dim Ymd As String

        Dim Chart As String
        Dim Jinchal As String
        Dim Check As String
        Dim eAuto As Double
        Dim Suname As String
        Dim Sex As String
        Dim Age As String
        Dim bsCode As String
        Dim Program As String
        Dim User As String
        Dim Computer As String
        Dim userName As String
        Dim Type As String         '1 최초입력, 2 조회, 3 수정 , 4 삭제 5 인쇄
        Dim Status As String       '1 저장, 2 완료, 3 출력 4 파일 출력
        Dim Cert As String         '암호화 키
        Dim Decryption As String
        Dim Encryption As String
        Dim ecUser As String
        Dim ecDate As String

        Dim Dc As String           '문서 등급 (1 공개, 2 비공개)
        Dim dcUser As String
        Dim dcDate As String
        Dim dcCert As String

        Dim Etc1 As String
        Dim Etc2 As String
        Dim Etc3 As String
        Dim Etc4 As String
        Dim Etc5 As String

        Dim ecTable As String
        Dim xmlStr As String

        Dim indexName As String
        Dim codeName As String
        Dim typeName As String

        ''' <summary>
        ''' Resets every field to zero or an empty string, so a reused instance carries no values
        ''' over from a previous entry.
        ''' </summary>
        Public Sub Initialize()
            Auto = 0
            DateC = ""
            Saup = ""
            Weibgu = ""
            Index = ""
            Code = ""
            Ymd = ""

            Chart = ""
            Jinchal = ""
            Check = ""
            eAuto = 0
            Suname = ""
            Sex = ""
            Age = ""
            bsCode = ""
            Program = ""
            User = ""
            Computer = ""
            userName = ""
            Type = ""           '1 최초입력, 2 조회, 3 수정 , 4 삭제 5 인쇄
            Status = ""         '1 저장, 2 완료, 3 출력 4 파일 출력
            Cert = ""           '암호화 키
            Decryption = ""
            Encryption = ""
            ecUser = ""
            ecDate = ""

            Dc = ""             '문서 등급 (1 공개, 2 비공개)
            dcUser = ""
            dcDate = ""
            dcCert = ""

            Etc1 = ""
            Etc2 = ""
            Etc3 = ""
            Etc4 = ""
            Etc5 = ""

            ecTable = ""
            xmlStr = ""

            indexName = ""
            codeName = ""
            typeName = ""
        End Sub
    End Structure

    ''' <summary>
    ''' Unlike the other records, this structure has no Initialize. Its strings start as Nothing,
    ''' numbers as zero, oChange as False, and tsR as Nothing until an array is assigned.
    ''' </summary>
    Public Structure CodeListRecord     '진료기록 항목 구조
        Dim jyAuto As Double
        Dim Ymd As String
        Dim Nurse As String
        Dim ysCode As String
        Dim ysMyung As String
        Dim Gu As String
        Dim Ilto As Double
        Dim Haesu As Integer

        Dim brCode As String        '비급여 코드

        Dim Yongbup As String
        Dim Chamgo As String
        Dim hCode As String
        Dim mCode As String
        Dim User As String
        Dim oActing As String
        Dim actUser As String
        Dim actDate As String
        Dim Dup As Long

        Dim mdAuto As Double
        Dim mdDup As Double
        Dim mdUser As String
        Dim oHaesu As Integer
        Dim oYongbup As String
        Dim oChange As Boolean
        ''' <summary>
        ''' Holds the time stamp entries for this line. The array must be sized, for example with
        ''' ReDim, before any element is written.
        ''' </summary>
        Dim tsR() As TimeStampRecord
    End Structure

    Public Structure TimeStampRecord       '진료기록 타임스템프 구조
        Dim Chk As String
        Dim User As String
        Dim uName As String
        Dim tTime As String
        Dim timeCheck As String
    End Structure

    ''' <summary>
    ''' Groups one jrRecord, an array of jyRecord and several table-name strings. jyR and ListBu
    ''' stay Nothing until assigned, because the structure has no initializer.
    ''' </summary>
    Public Structure jinryoRecords      '진료기록 데이터 목록
        Dim jrR As jrRecord
        Dim jyR() As jyRecord
        Dim jrTbl As String
        Dim jnTbl As String
        Dim jyTbl As String
        Dim jcTbl As String
        Dim kbTbl As String
        Dim jiTbl As String
        Dim syTbl As String
        Dim chTbl As String
        Dim laTbl As String
        Dim repeatDay As Boolean
        Dim tewonDay As Boolean
        Dim ListBu As List(Of String)
    End Structure

End Module
