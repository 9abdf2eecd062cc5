' Stands in for the maker's shared library pelnodexCalculateStructure (also named cspCalculateStructure):
' the records of a visit that the entry screens, the order sheet and modDataSeek pass between them.
' Only the fields the module's files use.
Namespace Global.pelnodexCalculateStructure

    ''' <summary>
    ''' A holder for nested Structure types only, with no members of its own, so code names the
    ''' records as clsCalculateStructure.jrRecord and so on. Each record is a value type: assigning
    ''' it to another variable, or passing it ByVal, copies every field, and changes to the copy
    ''' never reach the original. That is why a method that fills records takes them ByRef, as
    ''' JcStructRead does with its jcRecord array.
    ''' </summary>
    Public Class clsCalculateStructure

        ''' <summary>One visit (jr row): the claim header of a day.</summary>
        Public Structure jrRecord
            Public Auto As Double
            ''' <summary>
            ''' A New jrRecord, or one declared without New, starts with every String field Nothing
            ''' and every number 0. Nothing acts as "" with VB's &amp; operator, the Trim() function
            ''' and = comparison, but an instance call such as Chart.Trim() on it throws
            ''' NullReferenceException until Initialize has run.
            ''' </summary>
            Public Saup, Weibgu, Chart, Yuhyung, Jinchal, Dd As String
            Public Ymd, Chojae, Yewe, Time, Jy, Gongje As String
            Public Gongsang As String
            ''' <summary>
            ''' The amounts are Double while Gigan and Age are Integer. A fractional value converted
            ''' into Gigan or Age with CInt rounds half to even, so 2.5 becomes 2 and 3.5 becomes 4.
            ''' </summary>
            Public Toyak, Chong, Bon, Chung, Bigub, Gyobu As Double
            Public Chongto As Double
            Public Gigan As Integer
            Public Cherbang, ChkTime, Username, Suname, Jumin, Sex As String
            Public Age As Integer
            Public Gaewol, SaupKiho, Jungno, Piboname, Jongbl, Kwamok As String
            Public SisulKiho, sjHuhyu, sjGubun, Stat, Simsa, Gongdong As String
            Public Caltext, DC, Vcode, Np, disNumber As String
            Public teChongto As Double
            Public inDate, docDate, upDate, dcDate, docUser, upUser As String
            Public dcUser, docSign, inSign, upSign, dcSign, inCert As String
            Public docCert, upCert, dcCert, signFile, Etc1, Etc2 As String
            Public Etc3, Etc4, Etc5, Etc6, Etc7, Etc8 As String
            Public Etc9, Etc10, Etc11, Etc12, Etc13, Etc14 As String
            Public Etc15, Etc16, Etc17, Etc18, Etc19, Etc20 As String
            ''' <summary>
            ''' Etc1 to Etc23, Jr1 to Jr20 and jrEtc1 to jrEtc10 are plain text slots whose meaning
            ''' the structure does not fix; Initialize clears each of them to "" like the named
            ''' fields.
            ''' </summary>
            Public Jr1, Jr2, Jr3, Jr4, Jr5, Jr6 As String
            Public Jr7, Jr8, Jr9, Jr10, Jr11, Jr12 As String
            Public Jr13, Jr14, Jr15, Jr16, Jr17, Jr18 As String
            Public Jr19, Jr20, encType, birthDay, skCode, skKwamok As String
            Public bohunGubun, jrEtc1, jrEtc2, jrEtc3, jrEtc4, jrEtc5 As String
            Public jrEtc6, jrEtc7, jrEtc8, jrEtc9, jrEtc10, Etc21 As String
            Public Etc22, Etc23, herbs, ibymd, jojeNotCalculate, NonConfront As String
            Public notInfectSupervision, patientIndex, Pulv, ReIn As String

            ''' <summary>Text fields to "", numbers to 0.</summary>
            Public Sub Initialize()
                ' Clears every field declared in jrRecord, each String to "" and each Double or
                ' Integer to 0, so afterwards no field is Nothing. Because it is a structure
                ' method, it changes the storage it is called on: a local variable or an array
                ' element is cleared in place, but a value returned by a property or function is
                ' only a temporary copy, so the caller's record stays as it was.
                Auto = 0 : Saup = "" : Weibgu = "" : Chart = "" : Yuhyung = "" : Jinchal = "" : Dd = "" : Ymd = ""
                Chojae = "" : Yewe = "" : Time = "" : Jy = "" : Gongje = "" : Gongsang = "" : Toyak = 0 : Chong = 0
                Bon = 0 : Chung = 0 : Bigub = 0 : Gyobu = 0 : Chongto = 0 : Gigan = 0 : Cherbang = "" : ChkTime = ""
                Username = "" : Suname = "" : Jumin = "" : Sex = "" : Age = 0 : Gaewol = "" : SaupKiho = "" : Jungno = ""
                Piboname = "" : Jongbl = "" : Kwamok = "" : SisulKiho = "" : sjHuhyu = "" : sjGubun = "" : Stat = "" : Simsa = ""
                Gongdong = "" : Caltext = "" : DC = "" : Vcode = "" : Np = "" : disNumber = "" : teChongto = 0 : inDate = ""
                docDate = "" : upDate = "" : dcDate = "" : docUser = "" : upUser = "" : dcUser = "" : docSign = "" : inSign = ""
                upSign = "" : dcSign = "" : inCert = "" : docCert = "" : upCert = "" : dcCert = "" : signFile = "" : Etc1 = ""
                Etc2 = "" : Etc3 = "" : Etc4 = "" : Etc5 = "" : Etc6 = "" : Etc7 = "" : Etc8 = "" : Etc9 = ""
                Etc10 = "" : Etc11 = "" : Etc12 = "" : Etc13 = "" : Etc14 = "" : Etc15 = "" : Etc16 = "" : Etc17 = ""
                Etc18 = "" : Etc19 = "" : Etc20 = "" : Jr1 = "" : Jr2 = "" : Jr3 = "" : Jr4 = "" : Jr5 = ""
                Jr6 = "" : Jr7 = "" : Jr8 = "" : Jr9 = "" : Jr10 = "" : Jr11 = "" : Jr12 = "" : Jr13 = ""
                Jr14 = "" : Jr15 = "" : Jr16 = "" : Jr17 = "" : Jr18 = "" : Jr19 = "" : Jr20 = "" : encType = ""
                birthDay = "" : skCode = "" : skKwamok = "" : bohunGubun = "" : jrEtc1 = "" : jrEtc2 = "" : jrEtc3 = "" : jrEtc4 = ""
                jrEtc5 = "" : jrEtc6 = "" : jrEtc7 = "" : jrEtc8 = "" : jrEtc9 = "" : jrEtc10 = "" : Etc21 = "" : Etc22 = ""
                Etc23 = "" : herbs = "" : ibymd = "" : jojeNotCalculate = "" : NonConfront = "" : notInfectSupervision = "" : patientIndex = "" : Pulv = ""
                ReIn = ""
            End Sub
        End Structure

        ''' <summary>One order line (jy row).</summary>
        Public Structure jyRecord
            ''' <summary>
            ''' Unlike jrRecord, jnRecord, ittRecord, wjtRecord and careSupplyRecord, jyRecord has
            ''' no Initialize. A new one keeps every String field Nothing and every Double 0 until a
            ''' caller sets them, so a String instance method called on an unset field throws.
            ''' </summary>
            Public Auto, oAuto, jrAuto As Double
            Public Saup, Weibgu, Chart, Yuhyung, Jinchal, Dd As String
            Public Ymd As String
            Public Dup, mcAuto As Double
            Public ysCode, Myung, Gu, Wecode As String
            Public Danga, Jumsu, Ilto, Haesu, Chongto, Htoyak As Double
            Public Yongbup, Simya, Changeymd, Extendcode As String
            Public Gyobu, Kumak As Double
            Public hCode, mCode, Yakgu, Sutakgu, Yoyangno, Gumsaymd As String
            Public Gasan, Yewe, dCode, Amp, yCode As String
            Public Tejang As Double
            Public ghChk, smChk, naiChk, xrayChk, maChk, ycodeChk As String
            Public noinChk, gsChk, weChk As String
            Public AddPct, MinusPct As Double
            Public Send, bCode, jCode, Dur, Age, AgeDanwi As String
            Public Sungbun, NotLDRG, Bigup, Bohoon, NotJumsu, spCode As String
            Public Giwang, dpGubun, dpCode, SutakKiho, Chamgo As String
            Public BaseIlto As Double
            Public Bs As String
            Public rIlto, mIlto, lIlto, dIlto, bIlto As Double
            Public ybChasu, mcCode As String
            Public OldJy, OldJyAuto As Double
            Public Jy1, Jy2, Jy3, Jy4, Jy5, Jy6 As String
            Public Jy7, Jy8, Jy9, Jy10, Username, Gonghyu As String
            ''' <summary>
            ''' The p- and o-prefixed fields form two groups that repeat the sixteen names Gu,
            ''' Wecode, Ilto, Haesu, Chongto, Yongbup, Simya, Gonghyu, Stat, gsChk, Extendcode,
            ''' Chamgo, Giwang, dpGubun, dpCode and Send, with the same types: Ilto, Haesu and
            ''' Chongto are Double and the rest are String. Nothing in the structure keeps the three
            ''' groups in step; any copying between them is done by the code that fills the record.
            ''' </summary>
            Public Stat, pGu, pWecode As String
            Public pIlto, pHaesu, pChongto As Double
            Public pYongbup, pSimya, pGonghyu, pStat, pGsChk, pExtendcode As String
            Public pChamgo, pGiwang, pdpGubun, pdpCode, pSend, oGu As String
            Public oWecode As String
            Public oIlto, oHaesu, oChongto As Double
            Public oYongbup, oSimya, oGonghyu, oStat, oGsChk, oExtendcode As String
            Public oChamgo, oGiwang, odpGubun, odpCode, oSend, Changed As String
            Public DC, OrderDay As String
            Public OrderChongto As Double
            Public TewonYak, docDate, dcDate, puDate, actDate, docUser As String
            Public upUser, dcUser, puUser, actUser, inSign, docSign As String
            Public upSign, dcSign As String
            Public puSign, actSign As Double
            Public inCert, docCert, upCert, dcCert, puCert, actCert As String
            Public Etc1, Etc2, Etc3, Etc4, Etc5, Etc6 As String
            Public Etc7, Etc8, Etc9, Etc10, Etc11, Etc12 As String
            Public Etc13, Etc14, Etc15, Jy11, Jy12, Jy13 As String
            Public Jy14, Jy15, Jy16, Jy17, Jy18, Jy19 As String
            Public Jy20, Jy21, Jy22, Jy23, Jy24, Jy25 As String
            Public Jy26, Jy27, Jy28, Jy29, Jy30, Jy31 As String
            Public Jy32, Jy33, Jy34, Jy35, Jy36, Jy37 As String
            Public Jy38, Jy39, Jy40, durType, durReason, inJinchal As String
            Public docKind, docMeonheo, dcReason, hyMediCheck, erUse, accoutCheck As String
            Public orderNumber, durNumber, jyEtc1, jyEtc2, jyEtc3, jyEtc4 As String
            Public jyEtc5, jyEtc6, jyEtc7, jyEtc8, jyEtc9, jyEtc10 As String
            Public ActingTime, Basis, buBCode, ChangeOrder, Chim, gubun As String
            Public Hyul1, Hyul2, Hyul3, JGubun, JunyongMyung, jyEtc15 As String
            Public Kind, NotPulv, NotReChongto As String
            Public OrderCount As Integer
            Public OrderListStr, pBasis, pChim, pgName, pHyul1, pHyul2 As String
            Public pHyul3, pNotPulv, pojang, pSeCode, ReIn, seCode As String

            ''' <summary>One day of an order list (jy_etc22): date, dose, times, days, usage.</summary>
            Public Structure OrderlistRecord
                ''' <summary>
                ''' Date is a VB keyword, so the declaration brackets it, and it can also be reached
                ''' as .Date after a dot. A new record holds Date.MinValue, 1 January 0001, until it
                ''' is set.
                ''' </summary>
                Public [Date] As Date
                Public ilto As Double
                ''' <summary>
                ''' Haesu and Chongto are Integer here but Double in jyRecord. Carrying a jyRecord
                ''' value across with CInt rounds half to even, so a Chongto of 2.5 becomes 2. ilto
                ''' stays Double and keeps fractions such as 0.5.
                ''' </summary>
                Public Haesu, Chongto As Integer
                Public YongBup As String
            End Structure
        End Structure

        ''' <summary>One diagnosis of the visit (index 1 is the main one).</summary>
        Public Structure jsRecord
            ''' <summary>
            ''' Three text codes with no Initialize, so an unset entry holds Nothing in each.
            ''' Because index 1 is the main diagnosis and a VB array starts at 0, element 0 of such
            ''' an array is not the main one.
            ''' </summary>
            Public skCode, Kwamok, SpecialCode As String
        End Structure

        ''' <summary>One chart section of the visit (jc row).</summary>
        Public Structure jcRecord
            ''' <summary>
            ''' JcStructRead in modCommon.Methods fills only Auto (through Val of jc_auto) and
            ''' Chamgo (trimmed), leaving Joje and FirstCC Nothing. It sizes the array to at least
            ''' one element, so when no jc row matches, the caller still gets a single record with
            ''' Auto 0 and Chamgo Nothing.
            ''' </summary>
            Public Auto As Double
            Public Chamgo, Joje, FirstCC As String
        End Structure

        ''' <summary>The payer of the visit (jn row).</summary>
        Public Structure jnRecord
            ''' <summary>
            ''' Every field is a String, so Initialize here has no number to zero.
            ''' </summary>
            Public Saup, Weibgu, Chart, Yuhyung, Jinchal, SaupKiho As String
            Public Suname, Jumin, Jungno, Piboname, Jongbl, Gongje As String
            Public Gongsang, Username, Jn1, Jn2, Jn3, Jn4 As String
            Public Jn5 As String

            ''' <summary>Text fields to "", numbers to 0.</summary>
            Public Sub Initialize()
                Saup = "" : Weibgu = "" : Chart = "" : Yuhyung = "" : Jinchal = "" : SaupKiho = "" : Suname = "" : Jumin = ""
                Jungno = "" : Piboname = "" : Jongbl = "" : Gongje = "" : Gongsang = "" : Username = "" : Jn1 = "" : Jn2 = ""
                Jn3 = "" : Jn4 = "" : Jn5 = ""
            End Sub
        End Structure

        ''' <summary>The admission (it row).</summary>
        Public Structure ittRecord
            Public Chart, Yuhyung, Ibymd, Saup, Jinchal, Ibtime As String
            Public Chungymd, Teymd, Tetime, Chojae, Gubun, Toyakilsu As String
            Public Byungsil, Chamoney, Sikdae, Drgcode, Gongsang, Gongjae As String
            Public Jaboyn, Bscode, Doload, Ibload, Kwamok, Chamgo As String
            Public LDRGIlsu, Ibwonilsu, Icuilsu, Isoilsu, DaebulKumak As Double
            Public Gongdong, Jongbl, Sang, LDRG, LDRGGubun, LDRGEnd As String
            Public IbYuhyung, TeYuhyung, TeStay, Ing, Np, Group As String
            Public sangGubun As String
            Public sangKumak As Double
            Public It1, It2, It3, It4, It5, It6 As String
            Public It7, It8, It9, It10, It11, It12 As String
            Public It13, It14, It15, It16, It17, It18 As String
            Public It19, It20, It21, It22, It23, It24 As String
            Public It25, It26, It27, It28, It29, It30 As String
            Public encType, birthDay, Sex, highRisk, itEtc1, itEtc2 As String
            Public itEtc3, itEtc4, itEtc5, itEtc6, itEtc7, itEtc8 As String
            Public itEtc9, itEtc10, FIbymd As String
            Public itAuto As Double
            Public lastRoom As String

            ''' <summary>Text fields to "", numbers to 0.</summary>
            Public Sub Initialize()
                ' Sets LDRGIlsu, Ibwonilsu, Icuilsu, Isoilsu, DaebulKumak, sangKumak and itAuto to
                ' 0 and every other field, through lastRoom and FIbymd, to "", so a cleared
                ' admission record has no Nothing field.
                Chart = "" : Yuhyung = "" : Ibymd = "" : Saup = "" : Jinchal = "" : Ibtime = "" : Chungymd = "" : Teymd = ""
                Tetime = "" : Chojae = "" : Gubun = "" : Toyakilsu = "" : Byungsil = "" : Chamoney = "" : Sikdae = "" : Drgcode = ""
                Gongsang = "" : Gongjae = "" : Jaboyn = "" : Bscode = "" : Doload = "" : Ibload = "" : Kwamok = "" : Chamgo = ""
                LDRGIlsu = 0 : Ibwonilsu = 0 : Icuilsu = 0 : Isoilsu = 0 : DaebulKumak = 0 : Gongdong = "" : Jongbl = "" : Sang = ""
                LDRG = "" : LDRGGubun = "" : LDRGEnd = "" : IbYuhyung = "" : TeYuhyung = "" : TeStay = "" : Ing = "" : Np = ""
                Group = "" : sangGubun = "" : sangKumak = 0 : It1 = "" : It2 = "" : It3 = "" : It4 = "" : It5 = ""
                It6 = "" : It7 = "" : It8 = "" : It9 = "" : It10 = "" : It11 = "" : It12 = "" : It13 = ""
                It14 = "" : It15 = "" : It16 = "" : It17 = "" : It18 = "" : It19 = "" : It20 = "" : It21 = ""
                It22 = "" : It23 = "" : It24 = "" : It25 = "" : It26 = "" : It27 = "" : It28 = "" : It29 = ""
                It30 = "" : encType = "" : birthDay = "" : Sex = "" : highRisk = "" : itEtc1 = "" : itEtc2 = "" : itEtc3 = ""
                itEtc4 = "" : itEtc5 = "" : itEtc6 = "" : itEtc7 = "" : itEtc8 = "" : itEtc9 = "" : itEtc10 = "" : FIbymd = ""
                itAuto = 0 : lastRoom = ""
            End Sub
        End Structure

        ''' <summary>The accident/insurance detail of the patient (wj row).</summary>
        Public Structure wjtRecord
            Public wjAuto, bhAuto As Double
            Public Chart, Yuhyung, SaupKiho, Saupmyung, Suname, Jumin As String
            ''' <summary>
            ''' GetChartInfoString formats Fymd and BirthDay with sFormat and the mask "0000-00-00",
            ''' which fits an eight-digit value such as 19800115. Suname, Tel, Jongbl, Jungno and
            ''' Piboname are shown as stored.
            ''' </summary>
            Public Tel, Post, Bunji, Gonjeno, Fymd, Lymd As String
            Public Jinchal, Xray, IbDc, WeDc, Mansung, Kwamok As String
            Public Chamgo, Chymd, Piboname, Pibojumin, Kwange, Jongbl As String
            Public Jungno, Upchemyung, Sungkiho, Sagoymd, Okymd, Email As String
            Public SisulKiho, BirthDay, BigupDc, Um, Black, Memo As String
            Public Wekuk, Wj1, Wj2, Wj3, Wj4, Wj5 As String
            Public Wj6, Wj7, Wj8, Wj9, Wj10, Wj11 As String
            Public Wj12, Wj13, Wj14, Wj15, Wj16, Wj17 As String
            Public Wj18, Wj19, Wj20, Username, Rtf, Wj25 As String

            ''' <summary>Text fields to "", numbers to 0.</summary>
            Public Sub Initialize()
                ' wjAuto and bhAuto, the only numbers, go to 0; every other field down to Wj25
                ' goes to "".
                wjAuto = 0 : bhAuto = 0 : Chart = "" : Yuhyung = "" : SaupKiho = "" : Saupmyung = "" : Suname = "" : Jumin = ""
                Tel = "" : Post = "" : Bunji = "" : Gonjeno = "" : Fymd = "" : Lymd = "" : Jinchal = "" : Xray = ""
                IbDc = "" : WeDc = "" : Mansung = "" : Kwamok = "" : Chamgo = "" : Chymd = "" : Piboname = "" : Pibojumin = ""
                Kwange = "" : Jongbl = "" : Jungno = "" : Upchemyung = "" : Sungkiho = "" : Sagoymd = "" : Okymd = "" : Email = ""
                SisulKiho = "" : BirthDay = "" : BigupDc = "" : Um = "" : Black = "" : Memo = "" : Wekuk = "" : Wj1 = ""
                Wj2 = "" : Wj3 = "" : Wj4 = "" : Wj5 = "" : Wj6 = "" : Wj7 = "" : Wj8 = "" : Wj9 = ""
                Wj10 = "" : Wj11 = "" : Wj12 = "" : Wj13 = "" : Wj14 = "" : Wj15 = "" : Wj16 = "" : Wj17 = ""
                Wj18 = "" : Wj19 = "" : Wj20 = "" : Username = "" : Rtf = "" : Wj25 = ""
            End Sub
        End Structure

        ''' <summary>The basic fee settings handed to the order sheet.</summary>
        Public Structure kibonRecord
            ''' <summary>
            ''' Its only field is Saup, so a kibonRecord carries nothing but that text, and a new
            ''' one holds Nothing until it is set.
            ''' </summary>
            Public Saup As String
        End Structure

        ''' <summary>Medical-aid approval of the visit (nmessage2/nmessage4).</summary>
        Public Structure careSupplyRecord
            Public Auto As Double
            Public Saup, Weibgu, Chart, Yuhyung, Jinchal, Ymd As String
            Public Kwamok, Gubun, Jumin, Suname, Jongbl, m2Resymd As String
            Public m2Specialcode As String
            Public m2dmdRest As Double
            Public m2yKiho1, m2yKiho2, m2yKiho3, m2yKiho4, m2yMyung1, m2yMyung2 As String
            Public m2yMyung3, m2yMyung4, m2requestYn, bonGubun As String
            Public Ilsu, ToyakIlsu As Integer
            Public bonKumak, dmdKumak, chungKumak, dmdRest As Double
            ''' <summary>
            ''' Gyobu is text here but a Double in jrRecord and jyRecord, so moving a value between
            ''' them needs a conversion such as Val on the way in and CStr on the way out.
            ''' </summary>
            Public skCode, outKiho, inGubun, GyobuYN, Gyobu, disNumber As String
            Public Specialcode, requestYn, clientInfo, clientJumin, sendDate, admType As String
            ''' <summary>
            ''' Initialize clears admbonGubun to "" while bonGubun goes to "0". The other adm- flags
            ''' do match their counterparts: adminGubun "9" with inGubun, admGyobuYN "N" with
            ''' GyobuYN, and admpregYn "0" with pregYn.
            ''' </summary>
            Public admNumber, admbonGubun As String
            Public admIlsu, admToyakIlsu, admbonKumak, admdmdKumak, admchungKumak, admdmdRest As Double
            Public admskCode, adminGubun, admGyobuYN, admGyobu, admdisNumber, admSpecialcode As String
            Public admrequestYn, admDate, admProgram, canType As String
            Public candmdRest As Double
            Public canDate, canclientInfo, canclientJumin, Etc1, Etc2, Etc3 As String
            Public Etc4, Etc5, Baby, motherJumin, Etc6, Etc7 As String
            Public Etc8, etc9, etc10, m2pregYn As String
            Public m2pregRest As Double
            Public pregYn As String
            Public pregKumak, pregBigup, pregRest As Double
            Public admpregYn As String
            Public admpregKumak, admpregBigup, admpregRest, canpregRest As Double
            Public Etc11, Etc12, Etc13, Etc14, Etc15 As String

            ''' <summary>The cleared state: text "", numbers 0, but Gubun, bonGubun, Baby and the preg flags "0", inGubun and adminGubun "9", GyobuYN and admGyobuYN "N".</summary>
            Public Sub Initialize()
                ' A new record and an initialized one are not alike. After New, GyobuYN is
                ' Nothing, so GyobuYN = "N" is False and GyobuYN = "" is True, because VB compares
                ' Nothing as "". After Initialize the first is True and the second False, so tests
                ' of these flags see the defaults only on an initialized record.
                Auto = 0 : Saup = "" : Weibgu = "" : Chart = "" : Yuhyung = "" : Jinchal = "" : Ymd = "" : Kwamok = ""
                Gubun = "0" : Jumin = "" : Suname = "" : Jongbl = "" : m2Resymd = "" : m2Specialcode = "" : m2dmdRest = 0 : m2yKiho1 = ""
                m2yKiho2 = "" : m2yKiho3 = "" : m2yKiho4 = "" : m2yMyung1 = "" : m2yMyung2 = "" : m2yMyung3 = "" : m2yMyung4 = "" : m2requestYn = ""
                bonGubun = "0" : Ilsu = 0 : ToyakIlsu = 0 : bonKumak = 0 : dmdKumak = 0 : chungKumak = 0 : dmdRest = 0 : skCode = ""
                outKiho = "" : inGubun = "9" : GyobuYN = "N" : Gyobu = "" : disNumber = "" : Specialcode = "" : requestYn = "" : clientInfo = ""
                clientJumin = "" : sendDate = "" : admType = "" : admNumber = "" : admbonGubun = "" : admIlsu = 0 : admToyakIlsu = 0 : admbonKumak = 0
                admdmdKumak = 0 : admchungKumak = 0 : admdmdRest = 0 : admskCode = "" : adminGubun = "9" : admGyobuYN = "N" : admGyobu = "" : admdisNumber = ""
                admSpecialcode = "" : admrequestYn = "" : admDate = "" : admProgram = "" : canType = "" : candmdRest = 0 : canDate = "" : canclientInfo = ""
                canclientJumin = "" : Etc1 = "" : Etc2 = "" : Etc3 = "" : Etc4 = "" : Etc5 = "" : Baby = "0" : motherJumin = ""
                Etc6 = "" : Etc7 = "" : Etc8 = "" : etc9 = "" : etc10 = "" : m2pregYn = "0" : m2pregRest = 0 : pregYn = "0"
                pregKumak = 0 : pregBigup = 0 : pregRest = 0 : admpregYn = "0" : admpregKumak = 0 : admpregBigup = 0 : admpregRest = 0 : canpregRest = 0
                Etc11 = "" : Etc12 = "" : Etc13 = "" : Etc14 = "" : Etc15 = ""
            End Sub
        End Structure

        ''' <summary>A day picked in the history list.</summary>
        Public Structure ddRecord
            ''' <summary>
            ''' No Initialize: a new ddRecord has Nothing in its text fields, 0 in Ilto, Haesu and
            ''' Chongto, and False in SkTabSelected.
            ''' </summary>
            Public Saup, Weibgu, Yuhyung, Jinchal, Ymd, Chojae As String
            Public Gubun, CellGubun, Myung, Yongbup As String
            Public Ilto, Haesu, Chongto As Double
            Public SkTabSelected As Boolean
        End Structure

        ''' <summary>The per-department service settings of one saup (copied from a WKSREC entry).</summary>
        Public Structure ServiceItmes
            Public kSetup10, kSetup28 As String

            ''' <summary>
            ''' Widening lets a KwaSuRec be assigned, or passed, where a ServiceItmes is expected
            ''' without CType. The conversion copies kSetup10 and kSetup28 and carries no other
            ''' value, and no operator converts back, so any other setting must be read from the
            ''' KwaSuRec itself.
            ''' </summary>
            Public Shared Widening Operator CType(k As pelnodexVarSetup.clsVarSetup.KwaSuRec) As ServiceItmes
                Return New ServiceItmes With {.kSetup10 = k.kSetup10, .kSetup28 = k.kSetup28}
            End Operator
        End Structure

    End Class

End Namespace
