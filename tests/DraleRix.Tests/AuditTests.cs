/*
 * Checks that clsAudit writes submission XML into a folder tree under the working directory,
 * XML/company/Pension/provider/submission type, and builds the file name from the status (or
 * "Response"), the company, the frequency's initial with the period, and the ID. The constructor
 * creates a uniquely named temp folder and makes it the working directory. Dispose switches back
 * to the old directory and then deletes the folder, so no test sees another test's files. Each
 * store call returns a bool and appends its messages to the list passed by ref, so messages pile
 * up in call order.
 */
using System;
using System.Collections.Generic;
using System.IO;
using DraleRix.Generic;
using DraleRix.Payroll;
using DraleRix.Pensions.Enums;
using Xunit;

namespace DraleRix.Tests
{
    /// <summary>
    /// The audit store writes under the working directory, so each test runs in a folder of its
    /// own.
    /// </summary>
    public class AuditTests : IDisposable
    {
        /// <summary>
        /// Read when the instance is built, before the constructor changes the working directory,
        /// so Dispose can put it back.
        /// </summary>
        private readonly string mstrOldDirectory = Environment.CurrentDirectory;
        /// <summary>
        /// The "N" format gives 32 hex digits with no hyphens, so every test instance gets its own
        /// folder name.
        /// </summary>
        private readonly string mstrDirectory = Path.Combine(Path.GetTempPath(), "DraleRixAudit" + Guid.NewGuid().ToString("N"));

        public AuditTests()
        {
            Directory.CreateDirectory(mstrDirectory);
            Environment.CurrentDirectory = mstrDirectory;
        }

        public void Dispose()
        {
            // Switching away first means the process is not left sitting in a folder that is about
            // to be deleted.
            Environment.CurrentDirectory = mstrOldDirectory;
            Directory.Delete(mstrDirectory, true);
        }

        [Fact]
        public void NestXmlIsFiledByCompanyCategoryAndSubmissionType()
        {
            string strFileName = "";
            var lsMessage = new List<clsMessage>();

            Assert.True(new clsAudit().StoreNESTXML("Acme/Ltd", NESTSubmissionType.Contributions, "Monthly", 3, NESTSubmissionStatus.Completed,
                false, 42, "<a/>", ref strFileName, ref lsMessage));

            // The slash in the company name becomes a space rather than a folder level.
            Assert.Equal("Successful_Acme Ltd_Pension_NEST_M3_ID42", strFileName);
            // The path checks every folder level in order: company, "Pension", "NEST", the
            // submission type, and then the returned name plus ".xml".
            Assert.Equal("<a/>", File.ReadAllText(Path.Combine(mstrDirectory, "XML", "Acme Ltd", "Pension", "NEST", "Contributions", strFileName + ".xml")));
        }

        [Fact]
        public void PensionSyncXmlIsFiledUnderItsStatusOrAsAResponse()
        {
            string strFileName = "";
            var lsMessage = new List<clsMessage>();

            Assert.True(new clsAudit().StorePensionSyncXML("Acme", PensionSyncSubmissionType.New_Members, "Weekly", 12, SubmissionStatus.Unsubmitted,
                true, 7, "<r/>", ref strFileName, ref lsMessage));

            // With the response flag set, "Response" takes the place of the status in the name,
            // and "Weekly" with period 12 becomes W12.
            Assert.Equal("Response_Acme_Pension_PensionSync_W12_ID7", strFileName);
            Assert.True(File.Exists(Path.Combine(mstrDirectory, "XML", "Acme", "Pension", "PensionSync", "New_Members", strFileName + ".xml")));

            // Same arguments with the flag cleared, so the name now starts with the Unsubmitted
            // status; strFileName is overwritten through ref.
            Assert.True(new clsAudit().StorePensionSyncXML("Acme", PensionSyncSubmissionType.New_Members, "Weekly", 12, SubmissionStatus.Unsubmitted,
                false, 7, "<s/>", ref strFileName, ref lsMessage));

            Assert.Equal("Unsubmitted_Acme_Pension_PensionSync_W12_ID7", strFileName);
        }

        [Fact]
        public void MissingCompanyOrXmlStoresNothing()
        {
            string strFileName = "";
            var lsMessage = new List<clsMessage>();
            var objAudit = new clsAudit();

            // An empty company name makes the call fail and records a critical message as the
            // first entry.
            Assert.False(objAudit.StoreNESTXML("", NESTSubmissionType.New_Members, "Monthly", 1, NESTSubmissionStatus.Completed, false, 1, "<a/>", ref strFileName, ref lsMessage));
            Assert.Equal(Enums.MessageType.Critical, lsMessage[0].MessageType);

            // Empty XML still returns true but adds a warning, which lands at index 1 because the
            // list keeps the earlier message.
            Assert.True(objAudit.StoreNESTXML("Acme", NESTSubmissionType.New_Members, "Monthly", 1, NESTSubmissionStatus.Completed, false, 1, "", ref strFileName, ref lsMessage));
            Assert.Equal(Enums.MessageType.Warning, lsMessage[1].MessageType);

            // 99 is not a defined member of the enum, so the call fails with the invalid-type
            // message as the third entry.
            Assert.False(objAudit.StoreNESTXML("Acme", (NESTSubmissionType)99, "Monthly", 1, NESTSubmissionStatus.Completed, false, 1, "<a/>", ref strFileName, ref lsMessage));
            Assert.Equal("Unable to store submission XML - Invalid Submission Type", lsMessage[2].MessageDescription);

            // None of the three calls created the XML root, including the empty-XML call that
            // reported success.
            Assert.False(Directory.Exists(Path.Combine(mstrDirectory, "XML")));
        }
    }
}
