using System;

namespace DRADANIX
{
    /// <summary>
    /// One row of tblAutoEnrolHistory; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsAutoEnrolHistory
    {
        public int PKAutoEnrolHistory { get; set; }
        public int AutoEnrolType { get; set; }
        public DateTime Created { get; set; }
        public int enmLetterStatus { get; set; }
        public int enmSubmissionStatus { get; set; }
        public int FKEmployee { get; set; }
        public int FKpay { get; set; }
        public DateTime LetterSent { get; set; }
        public DateTime Modified { get; set; }
        public DateTime PertinentDate { get; set; }
        public DateTime TypeDate { get; set; }
    }

    public class clsAutoEnrolHistorys : clsEntityCollection<clsAutoEnrolHistory>
    {
    }
}
