' Stand-ins for services of the maker's other modules that the ward entry calls through
' pelnodexModCommon: the certificate sign-in service (clsCert), the e-sign pad service (clsSign),
' the government DUR server client (CsDUR), the medication guide (PatientMedicine), the T-note
' screen (Ref.PelnodexTClick) and the eye-exam screen (CsRef.PelnodexEMRJiwon.Cls안과검사).
' None of the sign-in services is present here: no certificate is logged in and no signature is
' captured, so the module's own checks refuse what needs one.

Namespace Global.pelnodexModCommon

    Public Class clsCert
        ''' <summary>Certificate sign-in: no certificate service here, so no login.</summary>
        Public Shared Function Login(user As Object, autoLogin As Boolean, b As Boolean) As Boolean
            Return False
        End Function

        ''' <summary>Saving is allowed when the site needs no certificate, or the user is signed in with one.</summary>
        Public Shared Function Permission(user As Object) As Boolean
            If UCase(modCommon.WSREC.Setup30) <> "Y" Then Return True
            If user.certYes Then Return True
            modCommon.Msg("인증서 로그인을 하지 않아 저장(삭제) 할 수 없습니다.!!", MessageBoxButtons.OK, 1, "")
            Return False
        End Function

        ''' <summary>Stored certificates for batch signing: none.</summary>
        Public Shared Function certExistSeek(user As Object, kind As String, jinchal As String) As Boolean
            Return False
        End Function
    End Class

    Public Class clsSign
        ''' <summary>Signature pad request: no pad here, the request comes back not signed.</summary>
        Public Shared Function Request(user As Object, ymd As String, program As String, ByRef signFile As String, ByRef signAuto As String, a As String, b As String) As Boolean
            signFile = ""
            signAuto = ""
            Return False
        End Function
    End Class

    Public Class CsDUR
        Implements IDisposable
        ''' <summary>No DUR server here: no client, prescription or result set.</summary>
        Public ReadOnly Property Client As HiraDur.IHIRAClient
        Public ReadOnly Property Prescription As HiraDur.IHIRAPrescription
        Public ReadOnly Property ResultSet As HiraDur.IHIRAResultSet

        Public Sub Start(saup As String)
        End Sub
        Public Sub Start(ymd As String, jinchal As String)
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class PatientMedicine
        Private ReadOnly view As Object
        Public Sub New(view As Object)
            Me.view = view
        End Sub
        Public Function PatientMedicineGuide(oneDayPrint As Boolean) As System.Threading.Tasks.Task
            Dim f As New ComPublic.StandInForm("복약지도정보")
            f.ShowArgs("PatientMedicineGuide", If(oneDayPrint, "당일", "전체"), view.GetJr())
            f.Show()
            Return System.Threading.Tasks.Task.CompletedTask
        End Function
    End Class

    Public Class CreateTnoteFormArgs
        Public Property ParentForm As Object
        Public Property Chart As String
        Public Property Ymd As String
        Public Property Kind As String
    End Class

    Namespace Ref
        Public Class PelnodexTClick
            Public Shared Sub ShowTnoteForm(args As CreateTnoteFormArgs)
                Dim f As New ComPublic.StandInForm("T-note")
                f.ShowArgs("ShowTnoteForm", args.Chart, args.Ymd, args.Kind)
                f.Show()
            End Sub
        End Class
    End Namespace

    Namespace CsRef.PelnodexEMRJiwon
        Public Class Cls안과검사
            Public Shared Sub FormLoad(ParamArray args() As Object)
                Dim f As New ComPublic.StandInForm("안과검사")
                f.ShowArgs("FormLoad", args)
                f.Show()
            End Sub
        End Class
    End Namespace

End Namespace
