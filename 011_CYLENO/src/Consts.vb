''' <summary>
''' Program-wide constants: the variant types (tblVariant.lngVariantType) that the forms tell apart.
''' Type 1 is the Commercial/Business Payroll variant and 3 the Larkfield one (frmRegistration).
''' The code does not give the values of these two; they are set apart from 1 and 3, which
''' frmRegistration tests by number.
''' </summary>
Module Consts

    Public Const intVARIANT_TALMEVIK As Integer = 2
    Public Const intVARIANT_MAMUTPAYSOLUTIONS As Integer = 4

End Module
