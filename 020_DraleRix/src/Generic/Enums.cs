namespace DraleRix.Generic
{
    /// <summary>
    /// A class rather than a namespace, so that files importing DraleRix.Generic can write
    /// Enums.MessageType: C# does not import nested namespaces.
    /// </summary>
    public class Enums
    {
        public enum MessageType
        {
            Success,
            Information,
            Warning,
            Error,
            Failure,
            Exception,
            Critical
        }

        /// <summary>
        /// The member name, lower-cased, is the file extension.
        /// </summary>
        public enum FileExtension
        {
            XML
        }

        public enum GlobalSelectionType
        {
            AllCompanies,
            AllCompaniesForSection,
            AllCompaniesForUser,
            SelectedCompanies,
            AutoEnrolOnlySelection
        }

        /// <summary>
        /// Read from tblConfiguration.lngEnumFeatureSet; the column's default of zero is no
        /// feature set, so Dev has to be set on purpose.
        /// </summary>
        public enum FeatureSet
        {
            Dev = 1
        }

        /// <summary>
        /// Compared with DateTime.Month, so the values are the month numbers.
        /// </summary>
        public enum Month
        {
            April = 4,
            June = 6
        }

        /// <summary>
        /// Stored as lngenmContactType.
        /// </summary>
        public enum ContactType
        {
        }

        /// <summary>
        /// Stored as tblAccount.lngenmAccountType; zero is no type.
        /// </summary>
        public enum AccountType
        {
            Portal = 1
        }

        /// <summary>
        /// Which owner an account's credentials belong to.
        /// </summary>
        public enum CredentialType
        {
            Company = 1,
            Bureau = 2,
            DB = 3
        }
    }
}
