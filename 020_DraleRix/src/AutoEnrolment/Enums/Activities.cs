namespace DraleRix.AutoEnrolment.Enums
{
    /// <summary>
    /// tblAutoEnrolHistory.lngAutoEnrolType. 0 to 11 as the business layer's enrolment switch
    /// states them; Postponement is 5, the type the active-flag fix writes for a postponement
    /// (006_FixActiveFlag frmAEFlags, "Postponement Applied").
    /// </summary>
    public enum Activities
    {
        NEW = 0,
        EXISTING = 1,
        EmployeeElectsToOptIn = 2,
        AutomaticEnrolmentWhereOptNotRecOrRecNotSent = 3,
        BelowEarningsTresholdWhereOptNotRecSent = 4,
        EmployeeInetntionalNonContributor = 5,
        Postponement = 5,
        EmployeeElectsToOptOut = 6,
        EmployerStatusCodeField_SetToO = 7,
        Transitional = 8,
        EmployerStatusCodeField_SetToR = 9,
        UPDATED_DUE_TO_TERMINATION_OF_EMPLOYMENT = 10,
        EnterpriseEnroll = 11
    }
}
