/*
 * Carries data only: a record of bool flags, folder paths, email subjects, server details, dates
 * and counts, with no logic or checks. clsConfigurations fixes clsEntityCollection to this type
 * and adds no members.
 */
using System;

namespace DRADANIX
{
    /// <summary>
    /// One row of tblConfiguration; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsConfiguration
    {
        public int PKConfiguration { get; set; }
        public bool AutoAdjustForStatutoryFunding { get; set; }
        public bool AutoAllocateFunding { get; set; }
        public bool ClientCodeSet { get; set; }
        public bool CompRefInCompCbo { get; set; }
        public int CustomerTypeEnum { get; set; }
        /// <summary>
        /// DateTime is not nullable, so an unset date reads as DateTime.MinValue rather than null.
        /// </summary>
        public DateTime DateLastArchived { get; set; }
        public DateTime DemoEndDate { get; set; }
        public bool DoNotAdjustEffectiveDates { get; set; }
        public bool EmploymentAgencyBilling { get; set; }
        public string EP45EmailSubject { get; set; }
        /// <summary>
        /// Folder paths and email subjects are plain strings, null until set; nothing here checks
        /// that a folder exists or that a path is well formed.
        /// </summary>
        public string EP45FolderPath { get; set; }
        public string EP60FolderPath { get; set; }
        public string EPayslipFolderPath { get; set; }
        public bool FBINoDelay { get; set; }
        public int FKVariant { get; set; }
        public bool HourlyNetCalculations { get; set; }
        public bool IncludeEOYDeclarations { get; set; }
        public bool LeaveClosed { get; set; }
        public string MAMUTIniLocation { get; set; }
        public string MAMUTInstanceName { get; set; }
        public string MAMUTServerName { get; set; }
        /// <summary>
        /// An int, 0 until set, with no range check.
        /// </summary>
        public int MAMUTSystemDatabaseID { get; set; }
        public string MigrationPath { get; set; }
        public bool NoParallelRun { get; set; }
        public string P32EmailSubject { get; set; }
        public string P32FolderPath { get; set; }
        public bool PasswordEmployeePayslips { get; set; }
        public bool PayrollLiteDemo { get; set; }
        public string PayslipEmailSubject { get; set; }
        public string PdfPayslipFilePath { get; set; }
        /// <summary>
        /// PortNumber and ReportTimeDelay are ints with no range check, and both are 0 when unset.
        /// </summary>
        public int PortNumber { get; set; }
        public int ReportTimeDelay { get; set; }
        public bool RTICompression { get; set; }
        public bool RTIEnabled { get; set; }
        public string SageJournalPath { get; set; }
        public bool SearchAllCompaniesForEmployee { get; set; }
        public int SelectNumberofCompanies { get; set; }
        public string Server { get; set; }
        public bool ThreePartP45Stat { get; set; }
        public bool UseSystemDate { get; set; }
        /// <summary>
        /// Every bool here is false until set, so a new object has all of these options off.
        /// </summary>
        public bool WinDefPrinter { get; set; }
    }

    public class clsConfigurations : clsEntityCollection<clsConfiguration>
    {
    }
}
