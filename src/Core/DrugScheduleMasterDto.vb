Namespace Cylaza.Mediware.CAS.Core

    ' One save of the page: the admission, who saves, and what the save records.
    Public Class DrugScheduleMasterDto
        ''' <summary>
        ''' Doctor code of the admission, written to drug_schedule when a schedule is created.
        ''' </summary>
        Public Property DO_CODE As String
        Public Property IP_NO As String
        Public Property PT_NO As String
        Public Property US_CODE As String
        Public Property OU_CODE As String
        Public Property MultiHospitalCode As String
        ''' <summary>
        ''' Written as the schedule_date of the new drug_schedule row.
        ''' </summary>
        Public Property ScheduleDate As DateTime
        ''' <summary>
        ''' Exactly "Y" marks every item approved and, together with EnableBroughtDrugSchedule "Y",
        ''' lets a schedule be created; any other value skips both.
        ''' </summary>
        Public Property DrugScheduleApprove As String
        ''' <summary>
        ''' Exactly "Y" writes each item's verified flag, reject flag and reason.
        ''' </summary>
        Public Property DrugScheduleVerify As String
        Public Property EnableBroughtDrugSchedule As String
        Public Property BroughtDrug As Boolean
        ''' <summary>
        ''' Starts as an empty list, so a save without items loops over nothing instead of failing
        ''' on Nothing.
        ''' </summary>
        Public Property DrugItem As New List(Of DrugScheduleItem)
    End Class

    ' One brought drug of the save, as the page's row holds it.
    Public Class DrugScheduleItem
        Public Property GenCode As String
        Public Property ItemCode As String
        Public Property DosageDesc As String
        Public Property DosageMastDSCode As String
        Public Property MedCateg As String
        Public Property MedStrength As String
        Public Property MedUomCode As String
        Public Property Freqtext As String
        Public Property FreqCode As String
        ''' <summary>
        ''' May be Nothing; the save then stores "" as the drug's dose times and an empty array for
        ''' the schedule item.
        ''' </summary>
        Public Property FreqTime As List(Of DateTime)
        Public Property DoseQty As Integer
        Public Property RouteCode As String
        Public Property ScheduleTime As DateTime
        Public Property Remarks As String
        Public Property RemarksCode As String
        Public Property Qty As Double
        Public Property Period As Double
        Public Property PeriodType As String
        Public Property DaysToGive As Integer
        Public Property TotalToGive As Double
        Public Property PresStatus As String
        Public Property DrugMarked As Boolean
        Public Property ExtrnMed As Boolean
        Public Property BroughtDrug As Boolean
        Public Property OnceOnly As Boolean
        Public Property MR_CODE As Integer
        ''' <summary>
        ''' Kept as text but parsed with CInt on save, so it must hold a whole number.
        ''' </summary>
        Public Property PDC_SLNO As String
        ''' <summary>
        ''' "C" marks the item cancelled and keeps it out of the schedule.
        ''' </summary>
        Public Property Itemcancel As String
        ''' <summary>
        ''' "Y" means rejected; any other value counts as not rejected.
        ''' </summary>
        Public Property Reject As String
        Public Property RejectRemarks As String
        ''' <summary>
        ''' "Y" is required for the item to be scheduled.
        ''' </summary>
        Public Property verified As String
    End Class

End Namespace
