' Builds buttons for the common added forms whose use flag is "1", ordered by their sequence
' numbers, and opens the matching fixed form on click. Patient and signing data come from the view
' given to the constructor.
Imports pelnodexModCommon.modCommon
Imports DevComponents.DotNetBar

Partial Public Class MakeFormButtonManager
    Private ReadOnly _mUsrR As pelnodexVarSetup.clsVarSetup.userRecord
    Dim _view As IByEntry
    Public Sub New(view As IByEntry)
        _view = view
    End Sub

    Public Function GetButtons() As List(Of ButtonItem)
        Dim result As New List(Of ButtonItem)
        Dim formList As New List(Of String)
        Dim qindex As Integer
        Dim usecount As Integer
        qindex = 1
        usecount = 1
        Dim temp = BaseListR.공통서식사용여부.cfAddForm?.Count And BaseListR.공통서식사용여부.cfAddNum?.Count > 0
        If temp Then
            ' Finds the entry numbered usecount that is in use, then restarts the scan. For
            ' example, numbers {2,1} with both in use give form order 1, 2. The scan ends at the
            ' first number that has no entry in use.
            Do
                If BaseListR.공통서식사용여부.cfAddNum(qindex - 1) = usecount Then
                    If BaseListR.공통서식사용여부.cfAddUse(qindex - 1) = "1" Then
                        formList.Add(BaseListR.공통서식사용여부.cfAddForm(qindex - 1))
                        usecount = usecount + 1
                        qindex = 0

                    End If
                End If

                qindex = qindex + 1

            Loop Until qindex > BaseListR.공통서식사용여부.cfAddForm?.Count Or usecount = BaseListR.공통서식사용여부.cfAddForm?.Count + 1
        End If


        For Each formCode In formList
            ' The form code is kept as Name so that ButtonClick can pass it on.
            Dim button = New ButtonItem With {.Name = formCode, .Text = MakeFixedFormRepository.GetNameByCode(formCode)}
            result.Add(button)
            AddHandler button.Click, AddressOf ButtonClick
        Next
        Return result
    End Function

    ''' <summary>
    ''' Opens the fixed form of the button's Name (its makefixform code) for the view's patient.
    ''' </summary>
    Private Sub ButtonClick(sender As Object, e As EventArgs)
        ' A blank chart means no patient is selected, so no form opens.
        If Trim(_view.GetJr.Chart) = "" Then
            Msg("환자를 선택하세요.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If
        pelnodexModCommon.FormManager.ShowFixedForm(_view.GetUsrR, _view.GetJr, _view.GetIt, CType(sender, ButtonItem).Name, _view.GetEMRSign, _view.GetEMRSignAuto)
    End Sub

End Class
