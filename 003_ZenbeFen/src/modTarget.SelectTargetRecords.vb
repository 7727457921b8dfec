Option Strict Off
Option Explicit On

Imports QUAVOLIX.Datasets.Standard

''' <summary>
''' The target collections that the steps look keys up in and that the rest of modTarget does not load.
''' </summary>
Partial Module modTarget

    ''' <summary>
    ''' Loads every target User row into gobjGlobalData.TargetUsers.
    ''' </summary>
    Public Function SelectTargetUserRecords() As Boolean

        ' Built from the module name so the handler at ErrLabel can label errors with this
        ' procedure's own name; each loader in this module builds its own name the same way.
        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectTargetUserRecords"

        ' From here on, any runtime error, including one raised inside QGoldSelectEntities, jumps
        ' to ErrLabel, which re-raises it to the caller; the function either returns the select
        ' result or raises, and an error never turns into a False return.
        On Error GoTo ErrLabel

        ' An existing collection object is kept and emptied with Clear, so any other code holding
        ' the same reference sees the reloaded rows; a new collection is created only while the
        ' property is still Nothing, as on the first call.
        If gobjGlobalData.TargetUsers IsNot Nothing Then
            gobjGlobalData.TargetUsers.Clear()
        Else
            gobjGlobalData.TargetUsers = New DRADANIX.clsUsers
        End If

        ' The return value is whatever QGoldSelectEntities reports. The entity name string chooses
        ' what is selected, and the collection passed in is the one it fills.
        SelectTargetUserRecords = gobjQTACBLTarget.QGoldSelectEntities("User", DRADANIX.clsQTACBL.QGoldFieldSelectionEnum.Stated, gobjGlobalData.TargetUsers)

        ' Without this exit, a successful run would fall through into the handler and reach Raise
        ' even though no error occurred.
        Exit Function

ErrLabel:

        With Err()
            ' Only errors whose Source equals the application title are relabelled, and the
            ' comparison ignores case through UCase. For example, a Source equal to the title in
            ' different case is replaced with this procedure's name. A Source already set by
            ' another component, or by a deeper procedure of this module, no longer matches and is
            ' kept, so the innermost name survives as the error climbs.
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            ' Re-raising passes the same number and description to the caller's own handler, and
            ' the function's return value is never set on this path.
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Loads every target Customer row into gobjGlobalData.TargetCustomers.
    ''' </summary>
    Public Function SelectTargetCustomerRecords() As Boolean

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectTargetCustomerRecords"

        On Error GoTo ErrLabel

        If gobjGlobalData.TargetCustomers IsNot Nothing Then
            gobjGlobalData.TargetCustomers.Clear()
        Else
            gobjGlobalData.TargetCustomers = New DRADANIX.clsCustomers
        End If

        SelectTargetCustomerRecords = gobjQTACBLTarget.QGoldSelectEntities("Customer", DRADANIX.clsQTACBL.QGoldFieldSelectionEnum.Stated, gobjGlobalData.TargetCustomers)

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Loads every target BillingRate row into gobjGlobalData.TargetBillingRates.
    ''' </summary>
    Public Function SelectTargetBillingRateRecords() As Boolean

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectTargetBillingRateRecords"

        On Error GoTo ErrLabel

        ' Every collection loader here follows the same clear-or-create-then-select steps and
        ' touches only its own gobjGlobalData property. None of them reads another's result, so
        ' they can run in any order.
        If gobjGlobalData.TargetBillingRates IsNot Nothing Then
            gobjGlobalData.TargetBillingRates.Clear()
        Else
            gobjGlobalData.TargetBillingRates = New DRADANIX.clsBillingRates
        End If

        SelectTargetBillingRateRecords = gobjQTACBLTarget.QGoldSelectEntities("BillingRate", DRADANIX.clsQTACBL.QGoldFieldSelectionEnum.Stated, gobjGlobalData.TargetBillingRates)

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Loads every target Beneficiary row into gobjGlobalData.TargetBeneficiarys.
    ''' </summary>
    Public Function SelectTargetBeneficiaryRecords() As Boolean

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectTargetBeneficiaryRecords"

        On Error GoTo ErrLabel

        If gobjGlobalData.TargetBeneficiarys IsNot Nothing Then
            gobjGlobalData.TargetBeneficiarys.Clear()
        Else
            gobjGlobalData.TargetBeneficiarys = New DRADANIX.clsBeneficiarys
        End If

        ' The property name TargetBeneficiarys is used as it stands, both here and in the select
        ' call, so renaming it means changing every reference together.
        SelectTargetBeneficiaryRecords = gobjQTACBLTarget.QGoldSelectEntities("Beneficiary", DRADANIX.clsQTACBL.QGoldFieldSelectionEnum.Stated, gobjGlobalData.TargetBeneficiarys)

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Loads every target PensionExport row into gobjGlobalData.TargetPensionExports.
    ''' </summary>
    Public Function SelectTargetPensionExportRecords() As Boolean

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectTargetPensionExportRecords"

        On Error GoTo ErrLabel

        If gobjGlobalData.TargetPensionExports IsNot Nothing Then
            gobjGlobalData.TargetPensionExports.Clear()
        Else
            gobjGlobalData.TargetPensionExports = New DRADANIX.clsPensionExports
        End If

        SelectTargetPensionExportRecords = gobjQTACBLTarget.QGoldSelectEntities("PensionExport", DRADANIX.clsQTACBL.QGoldFieldSelectionEnum.Stated, gobjGlobalData.TargetPensionExports)

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Loads every target PensionExportField row into gobjGlobalData.TargetPensionExportFields.
    ''' </summary>
    Public Function SelectTargetPensionExportFieldRecords() As Boolean

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectTargetPensionExportFieldRecords"

        On Error GoTo ErrLabel

        ' Fields, groups and exports are loaded independently. Nothing here links a field to its
        ' export or group, so any matching is left to code that reads these collections.
        If gobjGlobalData.TargetPensionExportFields IsNot Nothing Then
            gobjGlobalData.TargetPensionExportFields.Clear()
        Else
            gobjGlobalData.TargetPensionExportFields = New DRADANIX.clsPensionExportFields
        End If

        SelectTargetPensionExportFieldRecords = gobjQTACBLTarget.QGoldSelectEntities("PensionExportField", DRADANIX.clsQTACBL.QGoldFieldSelectionEnum.Stated, gobjGlobalData.TargetPensionExportFields)

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Loads every target PensionExportGroup row into gobjGlobalData.TargetPensionExportGroups.
    ''' </summary>
    Public Function SelectTargetPensionExportGroupRecords() As Boolean

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectTargetPensionExportGroupRecords"

        On Error GoTo ErrLabel

        If gobjGlobalData.TargetPensionExportGroups IsNot Nothing Then
            gobjGlobalData.TargetPensionExportGroups.Clear()
        Else
            gobjGlobalData.TargetPensionExportGroups = New DRADANIX.clsPensionExportGroups
        End If

        SelectTargetPensionExportGroupRecords = gobjQTACBLTarget.QGoldSelectEntities("PensionExportGroup", DRADANIX.clsQTACBL.QGoldFieldSelectionEnum.Stated, gobjGlobalData.TargetPensionExportGroups)

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Reads the target activity groups and types into gobjGlobalData.TargetLUActivityGroups and
    ''' TargetLUActivityTypes.
    ''' </summary>
    Public Function SelectTargetLUActivityRecords() As Boolean

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectTargetLUActivityRecords"

        On Error GoTo ErrLabel

        ' Both reader objects are created fresh on each call and are used only for the two reads
        ' below.
        Dim objLUActivityGroup As New OBROTOR.clsLUActivityGroup
        Dim objLUActivityType As New OBROTOR.clsLUActivityType

        ' Unlike the loaders above, these tables are always replaced with new instances rather
        ' than cleared, so a reference taken before this call keeps pointing at the old table.
        gobjGlobalData.TargetLUActivityGroups = New dstLUActivityGroup.tblLUActivityGroupDataTable
        gobjGlobalData.TargetLUActivityTypes = New dstLUActivityType.tblLUActivityTypeDataTable

        ' VB's And does not short-circuit, so the types are read even when the group read returns
        ' False. The function returns True only when both reads return True; for example, True And
        ' False gives False after both calls have run.
        SelectTargetLUActivityRecords = objLUActivityGroup.GetLUActivityGroupRows(gobjGlobalData.TargetLUActivityGroups) _
            And objLUActivityType.GetLUActivityTypeRows(gobjGlobalData.TargetLUActivityTypes)

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

End Module
