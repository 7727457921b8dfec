using static DraleRix.Generic.Enums;

namespace DraleRix.Payroll
{
    /// <summary>
    /// Which auto-enrolment letters are due: the kind of selection, with the section, companies,
    /// employees and history rows it names.
    /// </summary>
    public class clsSelectionGlobalAutoEnrolmentReport
    {
        public GlobalSelectionType enmGlobalSelectionType { get; set; }
        public int lngFKSection { get; set; }
        public int[] intCompanyPKs { get; set; }
        public string strCompanyPKs { get; set; }
        public int[] intEmployeePKs { get; set; }
        public int[] intAutoEnrolHistoryPKs { get; set; }
    }
}
