''' <summary>
''' Enumerations of the migration utility.
''' </summary>
Public Module modEnums

    ''' <summary>
    ''' How the migration treats the target: it creates the companies it copies.
    ''' </summary>
    Public Enum qgMigrationTypeEnum
        qgMigrationCreate = 1
    End Enum

    ''' <summary>
    ''' The tax years the utility names, by the year each starts in.
    ''' </summary>
    Public Enum qgTaxYearEnum
        qgTaxYear1314 = 2013
        qgTaxYear1516 = 2015
        qgTaxYear1617 = 2016
    End Enum

    ''' <summary>
    ''' How a company's monthly pay dates fall, worked out from its first three months: on the last
    ''' day, on the same day each month, or varying.
    ''' </summary>
    Public Enum qgPayDateEnum
        qgPayDateFinal = 1
        qgPayDateConstant = 2
        qgPayDateVariable = 3
    End Enum

    ''' <summary>
    ''' tblVariant.lngVariantType. Qtac and Mamut are types 1 and 2 of tblVariant; the old Mamut and
    ''' Diamond types, which the migration turns into those two, are given the values after the
    ''' 2016/17 types 1 to 3.
    ''' </summary>
    Public Enum qgVariantEnum
        qgVariantQtac = 1
        qgVariantMamut = 2
        qgVariantOldMamut = 4
        qgVariantDiamond = 5
    End Enum

    ''' <summary>
    ''' What follows a P32; Nothing is no action.
    ''' </summary>
    Public Enum RTIActionAfterP32
        [Nothing] = 0
    End Enum

    ''' <summary>
    ''' What follows a payslip; Nothing is no action.
    ''' </summary>
    Public Enum RTIActionAfterPayslip
        [Nothing] = 0
    End Enum

End Module
