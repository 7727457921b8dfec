namespace DraleRix.Pensions.Enums
{
    /// <summary>
    /// Which postponement, if any, applies to a worker's auto-enrolment assessment.
    /// </summary>
    public enum AutoEnrolmentPostponementType
    {
        None = 0,
        StagingPostponement = 1,
        NewEmployeePostponement = 2,
        EarningsTriggerPostponement = 3
    }
}
