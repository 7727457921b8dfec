''' <summary>
''' The program-wide enumerations the forms use.
''' </summary>
Public Module modEnums

    Public Enum qgModificationModeEnum
        qgModificationModeInsert = 0
        qgModificationModeUpdate = 1
    End Enum

    Public Enum qgModificationActionEnum
        qgModificationActionClose = 0
        qgModificationActionSave = 1
    End Enum

    ''' <summary>
    ''' The HMRC return chosen in frmFBILogon. The legacy returns take the index of their option in
    ''' OptFBIType (0 to 11; the RTI CIS options share the legacy CIS values); the RTI returns follow.
    ''' </summary>
    Public Enum qgFBIType
        qgFBIP451 = 0
        qgFBIP453 = 1
        qgFBIP46 = 2
        qgFBIWNU = 3
        qgFBIP38A = 5
        qgFBIP14Part = 6
        qgFBIP35Part = 7
        qgFBICISVerification = 8
        qgFBICISMonthly = 9
        qgFBIP46Pension = 10
        qgFBI_RTI_EAS = 12
        qgFBI_RTI_FPS = 13
        qgFBI_RTI_EPS = 14
        qgFBI_RTI_EYU = 15
    End Enum

    Public Enum qgRTISubmissionTypeEnum
        qgRTISubmissionTypeFPS = 0
        qgRTISubmissionTypeEPS = 1
        qgRTISubmissionTypeEAS = 2
        qgRTISubmissionTypeEYU = 3
    End Enum

    Public Enum qgDisplayLevelsEnum
        qgDisplayLevelNone = 0
    End Enum

    ''' <summary>
    ''' Pay frequencies by their lookup key, numbered as DraleRix's PayFrequency.
    ''' </summary>
    Public Enum qgPayFrequencyEnum
        qgPayFrequencyNone = DraleRix.Payroll.Enums.PayFrequency.None
        qgPayFrequencyWeekly = DraleRix.Payroll.Enums.PayFrequency.Weekly
        qgPayFrequencyFourWeekly = DraleRix.Payroll.Enums.PayFrequency.FourWeekly
    End Enum

End Module
