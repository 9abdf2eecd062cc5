' Resets and fills the record state shared across this form and adds two read-only flags computed
' from that state. Clear_Data blanks the Claim and JnRecord records, the three detail arrays and
' the accident, admission and care records, then calls TitleSet. Gan_Load wipes GanhoData through
' GanClear and refills it from Claim and AdmissionRecord, so those two must be loaded before it is
' called. The flags combine date strings, setup switches and admission fields, and mnemonic keys
' are limited to the Alt modifier.
Option Explicit On

Imports System.ComponentModel
Imports System.Text.RegularExpressions
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ToolBar
Imports pelnodexCalculateStructure.clsCalculateStructure
Imports pelnodexControls
Imports pelnodexModComSpread.ModComSpread
Imports pelnodexModCommon.modCommon
Imports pelnodexVarSetup.clsVarSetup
Imports ComPublic
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.DotNetBar.SuperGrid
Imports DevComponents.Instrumentation
Imports DevComponents.Rendering
Imports DevExpress.XtraEditors.Filtering.Templates
Imports MySql.Data.MySqlClient
Imports pelnodexModels

Partial Public Class frmByEntry
    Inherits OfficeForm
    Implements IPublicMain, IPublicMainBy, IByEntry

    ''' <summary>
    ''' Declared WithEvents so that Handles clauses elsewhere in this partial class can bind to the
    ''' checkbox's events.
    ''' </summary>
    Public WithEvents chkNRImportant As DevComponents.DotNetBar.Controls.CheckBoxX

    ''' <summary>
    ''' A mnemonic fires only when the held modifiers are exactly Alt. A bare letter returns False,
    ''' and so does Alt+Shift, because the whole ModifierKeys value must equal Keys.Alt.
    ''' </summary>
    Protected Overrides Function ProcessMnemonic(ByVal charCode As Char) As Boolean
        If ModifierKeys <> Keys.Alt Then
            Return False
        End If
        Return MyBase.ProcessMnemonic(charCode)
    End Function
    ''' <summary>
    ''' And binds tighter than Or, so the last group reads (Setup104 not "Y" and It6 "1") or
    ''' (Setup104 "Y" and It6 "9"). For example, Setup104 "N" with It6 "9" gives False. AndAlso
    ''' skips the rest when HANBANG is True, but the inner And terms are all evaluated. The Ymd test
    ''' compares fixed-width yyyyMMdd strings, so text order matches date order, and a blank Ymd
    ''' sorts low and yields False.
    ''' </summary>
    Private ReadOnly Property WhanWha() As Boolean
        Get
            '20150715: 위화 삭제 '/20131118
            WhanWha = Not HANBANG AndAlso (Trim(Claim.Ymd) >= "20150715" And UCase(WSREC.Setup238) = "Y" And Trim(Claim.Weibgu) = "1" And Trim(AdmissionRecord.It5) = "1" And (UCase(WSREC.Setup104) <> "Y" And Trim(AdmissionRecord.It6) = "1" Or UCase(WSREC.Setup104) = "Y" And Trim(AdmissionRecord.It6) = "9"))
        End Get
    End Property
    Private ReadOnly Property JinryoRequest2020() As Boolean
        Get
            ' Val turns a blank or non-numeric Saup into 0, which selects WKSREC(0). Any other
            ' Saup value must be a valid index into WKSREC. The date check is a text comparison,
            ' like the one in WhanWha.
            JinryoRequest2020 = Trim(Claim.Ymd) >= "20200101" And UCase(WKSREC(CInt(Val(Claim.Saup))).kSetup4) = "Y"   '/20191128
        End Get
    End Property
    ''' <summary>
    ''' GanClear runs first so that fields this method does not copy, Jumin and nShift, end up blank
    ''' rather than keeping an earlier patient's values.
    ''' </summary>
    Public Sub Gan_Load()
        GanClear()
        With GanhoData
            .Saup = Claim.Saup
            .Chart = Claim.Chart
            .Suname = Claim.Suname
            .Sex = Claim.Sex
            ' Age is numeric on Claim but is stored as text here. An age of 0 becomes "0", not a
            ' blank.
            .Nai = CStr(Claim.Age)
            .Jinchal = Claim.Jinchal
            ' The admission date is taken from AdmissionRecord.It10, not from
            ' AdmissionRecord.Ibymd.
            .Ibymd = AdmissionRecord.It10
            .Teymd = AdmissionRecord.Teymd
            .bsCode = AdmissionRecord.Bscode
            .Ymd = Claim.Ymd
            .Kwamok = Claim.Kwamok
            .Yuhyung = Claim.Yuhyung
            ' Only an empty string triggers the fallback to today's date. A value made only of
            ' spaces is kept as it is.
            If GanhoData.Ibymd = "" Then
                GanhoData.Ibymd = Format(Date.Now, "yyyyMMdd")
            End If
            If GanhoData.Ymd = "" Then
                GanhoData.Ymd = Format(Date.Now, "yyyyMMdd")
            End If
        End With
    End Sub
    ''' <summary>
    ''' Sets every GanhoData field to an empty string, including Jumin and nShift, which Gan_Load
    ''' never refills.
    ''' </summary>
    Private Sub GanClear()
        With GanhoData
            .bsCode = ""
            .Chart = ""
            .Ibymd = ""
            .Jinchal = ""
            .Jumin = ""
            .Nai = ""
            .nShift = ""
            .Saup = ""
            .Sex = ""
            .Suname = ""
            .Teymd = ""
            .Ymd = ""
            .Yuhyung = ""
        End With
    End Sub

    ''' <summary>
    ''' Resets every record the form works on. Not every field goes to blank or zero: several careR
    ''' codes get fixed defaults instead.
    ''' </summary>
    Public Sub Clear_Data()
        jrRecordClear(Claim)
        jnRecordClear(JnRecord)
        ' After Erase, ReDim Preserve has nothing to keep, so each array ends with a single
        ' default element at index 0 rather than being Nothing. Code that reads element 0
        ' therefore still works after a reset.
        Erase JcRecords : ReDim Preserve JcRecords(0) : Erase JsRecords : ReDim Preserve JsRecords(0) : Erase JyRecords : ReDim Preserve JyRecords(0)
        With AccidentRecord
            .wjAuto = 0 : .bhAuto = 0 : .Chart = "" : .Yuhyung = "" : .SaupKiho = "" : .Saupmyung = "" : .Suname = "" : .Jumin = ""
            .Tel = "" : .Post = "" : .Bunji = "" : .Gonjeno = "" : .Fymd = "" : .Lymd = "" : .Jinchal = "" : .Xray = "" : .IbDc = ""
            .WeDc = "" : .Mansung = "" : .Kwamok = "" : .Chamgo = "" : .Chymd = "" : .Piboname = "" : .Pibojumin = "" : .Kwange = ""
            .Jongbl = "" : .Jungno = "" : .Upchemyung = "" : .Sungkiho = "" : .Sagoymd = "" : .Okymd = "" : .Email = "" : .SisulKiho = "" : .BirthDay = "" : .BigupDc = "" : .Um = "" : .Black = "" : .Memo = ""
            .Wekuk = "" : .Wj1 = "" : .Wj2 = "" : .Wj3 = "" : .Wj4 = "" : .Wj5 = "" : .Wj6 = "" : .Wj7 = "" : .Wj8 = "" : .Wj9 = "" : .Wj10 = "" : .Wj11 = "" : .Wj12 = "" : .Wj13 = "" : .Wj14 = "" : .Wj15 = "" : .Wj16 = "" : .Wj17 = "" : .Wj18 = "" : .Wj19 = "" : .Wj20 = ""
            .Username = ""
        End With
        With AdmissionRecord
            .Chart = "" : .Yuhyung = "" : .Ibymd = "" : .Saup = "" : .Jinchal = "" : .Ibtime = "" : .Chungymd = "" : .Teymd = "" : .Tetime = "" : .Chojae = "" : .Gubun = "" : .Toyakilsu = "" : .Byungsil = "" : .Chamoney = "" : .Sikdae = "" : .Drgcode = "" : .Gongsang = "" : .Gongjae = ""
            .Jaboyn = "" : .Bscode = "" : .Doload = "" : .Ibload = "" : .Kwamok = "" : .Chamgo = "" : .LDRGIlsu = 0 : .Ibwonilsu = 0 : .Icuilsu = 0 : .Isoilsu = 0 : .DaebulKumak = 0 : .Gongdong = "" : .Jongbl = "" : .Sang = "" : .LDRG = "" : .LDRGGubun = ""
            .LDRGEnd = "" : .IbYuhyung = "" : .TeYuhyung = "" : .TeStay = "" : .Ing = "" : .Np = "" : .Group = "" : .sangGubun = "" : .sangKumak = 0
            .It1 = "" : .It2 = "" : .It3 = "" : .It4 = "" : .It5 = "" : .It6 = "" : .It7 = "" : .It8 = "" : .It9 = "" : .It10 = "" : .It11 = "" : .It12 = "" : .It13 = "" : .It14 = "" : .It15 = "" : .It16 = "" : .It17 = "" : .It18 = "" : .It19 = "" : .It20 = "" : .It21 = "" : .It22 = "" : .It23 = "" : .It24 = "" : .It25 = "" : .It26 = "" : .It27 = "" : .It28 = "" : .It29 = "" : .It30 = ""
            .encType = "" : .birthDay = "" : .Sex = "" : .highRisk = "" : .itEtc1 = "" : .itEtc2 = "" : .itEtc3 = "" : .itEtc4 = "" : .itEtc5 = "" : .itEtc6 = "" : .itEtc7 = "" : .itEtc8 = "" : .itEtc9 = "" : .itEtc10 = ""
        End With
        With careR
            ' Gubun is reset to "0", not to an empty string.
            .Auto = 0 : .Saup = "" : .Weibgu = "" : .Chart = "" : .Yuhyung = "" : .Jinchal = "" : .Ymd = "" : .Kwamok = "" : .Gubun = CStr(0) : .Jumin = "" : .Suname = "" : .Jongbl = "" : .m2Resymd = "" : .m2Specialcode = ""
            ' bonGubun is reset to "0" rather than left empty.
            .m2dmdRest = 0 : .m2yKiho1 = "" : .m2yKiho2 = "" : .m2yKiho3 = "" : .m2yKiho4 = "" : .m2yMyung1 = "" : .m2yMyung2 = "" : .m2yMyung3 = "" : .m2yMyung4 = "" : .m2requestYn = "" : .bonGubun = CStr(0) : .Ilsu = 0 : .ToyakIlsu = 0
            ' inGubun defaults to "9" and GyobuYN to "N", so a cleared record does not look like
            ' one with empty codes.
            .bonKumak = 0 : .dmdKumak = 0 : .chungKumak = 0 : .dmdRest = 0 : .skCode = "" : .outKiho = "" : .inGubun = CStr(9) : .GyobuYN = "N" : .Gyobu = "" : .disNumber = "" : .Specialcode = "" : .requestYn = "" : .clientInfo = "" : .clientJumin = "" : .sendDate = ""
            ' The adm fields repeat the same defaults: adminGubun is "9" and admGyobuYN is "N".
            .admType = "" : .admNumber = "" : .admbonGubun = "" : .admIlsu = 0 : .admToyakIlsu = 0 : .admbonKumak = 0 : .admdmdKumak = 0 : .admchungKumak = 0 : .admdmdRest = 0 : .admskCode = "" : .adminGubun = CStr(9) : .admGyobuYN = "N"
            .admGyobu = "" : .admdisNumber = "" : .admSpecialcode = "" : .admrequestYn = "" : .admDate = "" : .admProgram = "" : .canType = "" : .candmdRest = 0 : .canDate = "" : .canclientInfo = "" : .canclientJumin = ""
            ' Baby is reset to "0".
            .Etc1 = "" : .Etc2 = "" : .Etc3 = "" : .Etc4 = "" : .Etc5 = "" : .Baby = CStr(0) : .motherJumin = "" : .Etc6 = "" : .Etc7 = "" : .Etc8 = "" : .etc9 = "" : .etc10 = ""
            ' The pregnancy flags m2pregYn, pregYn and admpregYn reset to "0", and their amounts
            ' reset to 0.
            .m2pregYn = CStr(0) : .m2pregRest = 0 : .pregYn = CStr(0) : .pregKumak = 0 : .pregBigup = 0 : .pregRest = 0 : .admpregYn = CStr(0) : .admpregKumak = 0 : .admpregBigup = 0 : .admpregRest = 0
            .canpregRest = 0 : .Etc11 = "" : .Etc12 = "" : .Etc13 = "" : .Etc14 = "" : .Etc15 = ""
        End With
        ' TitleSet is called only after all records above have been reset.
        Call TitleSet()
    End Sub
    ''' <summary>
    ''' Takes the record ByRef, so the assignment of a New jrRecord replaces the caller's variable.
    ''' The With block then sets each listed field to an empty string or zero.
    ''' </summary>
    Public Sub jrRecordClear(ByRef ojrR As jrRecord)
        With ojrR
            ojrR = New jrRecord
            .Auto = 0 : .Saup = "" : .Weibgu = "" : .Chart = "" : .Yuhyung = "" : .Jinchal = "" : .Dd = ""
            .Ymd = "" : .Chojae = "" : .Yewe = "" : .Time = "" : .Jy = "" : .Gongje = ""
            .Gongsang = "" : .Toyak = 0 : .Chong = 0 : .Bon = 0 : .Chung = 0 : .Bigub = 0
            .Gyobu = 0 : .Chongto = 0 : .Gigan = 0 : .Cherbang = "" : .ChkTime = ""
            .Username = "" : .Suname = "" : .Jumin = "" : .Sex = "" : .Age = 0 : .Gaewol = ""
            .SaupKiho = "" : .Jungno = "" : .Piboname = "" : .Jongbl = "" : .Kwamok = ""
            .SisulKiho = "" : .sjHuhyu = "" : .sjGubun = "" : .Stat = "" : .Simsa = "" : .Gongdong = "" : .Caltext = "" : .DC = "" : .Vcode = "" : .Np = ""
            .disNumber = "" : .teChongto = 0 : .inDate = "" : .docDate = "" : .upDate = "" : .dcDate = "" : .docUser = "" : .upUser = "" : .dcUser = ""
            .docSign = "" : .inSign = "" : .upSign = "" : .dcSign = "" : .inCert = "" : .docCert = "" : .upCert = "" : .dcCert = "" : .signFile = ""
            .Etc1 = "" : .Etc2 = "" : .Etc3 = "" : .Etc4 = "" : .Etc5 = "" : .Etc6 = "" : .Etc7 = "" : .Etc8 = "" : .Etc9 = "" : .Etc10 = ""
            .Etc11 = "" : .Etc12 = "" : .Etc13 = "" : .Etc14 = "" : .Etc15 = "" : .Etc16 = "" : .Etc17 = "" : .Etc18 = "" : .Etc19 = "" : .Etc20 = ""
            .Jr1 = "" : .Jr2 = "" : .Jr3 = "" : .Jr4 = "" : .Jr5 = "" : .Jr6 = "" : .Jr7 = "" : .Jr8 = "" : .Jr9 = "" : .Jr10 = "" : .Jr11 = "" : .Jr12 = "" : .Jr13 = "" : .Jr14 = "" : .Jr15 = ""
            .Jr16 = "" : .Jr17 = "" : .Jr18 = "" : .Jr19 = "" : .Jr20 = "" : .encType = "" : .birthDay = "" : .skCode = "" : .skKwamok = "" : .bohunGubun = ""
            .jrEtc1 = "" : .jrEtc2 = "" : .jrEtc3 = "" : .jrEtc4 = "" : .jrEtc5 = "" : .jrEtc6 = "" : .jrEtc7 = "" : .jrEtc8 = "" : .jrEtc9 = "" : .jrEtc10 = ""
        End With
    End Sub
End Class
