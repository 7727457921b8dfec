/*
 * Business-layer wrapper over the configuration table. Each public method creates a fresh DAL
 * configuration object, may validate the row, and forwards the call, returning the DAL's success
 * flag and passing results back through ref tables and keys. InsertRow and UpdateRow run the
 * configuration validator before touching the database, while SaveRow picks insert or update from
 * the row's key without validating. Overloads that take a connection and transaction hand them to
 * the DAL so the work joins the caller's transaction. GetFeatureSet and the nested version class
 * read all configuration rows and use only the first.
 */
using System;
using System.Collections.Generic;
using BELNETIX;
using System.Data.SqlClient;
using DraleRix.Generic;
using System.Windows.Forms;
using DraleRix.Generic;

namespace CALDATIX
{
    public class clsConfiguration
    {
        #region general
        /// <summary>
        /// Returns the feature set stored in the first configuration row, cast from its numeric
        /// column to the enum. When the read reports failure, the enum's default zero value is
        /// returned instead. When the read reports success on an empty table, Rows[0] throws and
        /// that exception reaches the caller.
        /// </summary>
        public DraleRix.Generic.Enums.FeatureSet GetFeatureSet()
        {
            bool blnRetVal = true;

            // The class has no fields, so reading through a separate instance gives the same
            // result as calling GetConfigurationRows on this one.
            clsConfiguration objBLLConfiguration = new clsConfiguration();

            BELNETIX.dstConfiguration.tblConfigurationDataTable dtConfiguration = new BELNETIX.dstConfiguration.tblConfigurationDataTable();

            BELNETIX.dstConfiguration.tblConfigurationRow drConfiguration;

            DraleRix.Generic.Enums.FeatureSet enmFeaturesetRetVal = default(DraleRix.Generic.Enums.FeatureSet);

            try
            {
                blnRetVal = objBLLConfiguration.GetConfigurationRows(ref dtConfiguration);

                if (blnRetVal)
                {
                    drConfiguration = (BELNETIX.dstConfiguration.tblConfigurationRow)dtConfiguration.Rows[0];

                    enmFeaturesetRetVal = (DraleRix.Generic.Enums.FeatureSet)drConfiguration.lngEnumFeatureSet;
                }

            }
            catch (SqlException sqlex)
            {
                // Setting the flag has no effect on the result, because the method leaves by
                // rethrowing; callers see the original error rather than a default feature set.
                blnRetVal = false;
                throw;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw;
            }

            return enmFeaturesetRetVal;
        }

        /// <summary>
        /// Fills the caller's table with the configuration row for the given key through the DAL
        /// and returns the DAL's success flag unchanged.
        /// </summary>
        public bool GetConfigurationRow(int vintPK, ref BELNETIX.dstConfiguration.tblConfigurationDataTable rdtConfiguration)
        {

            bool blnRetVal = true;

            BELNETIX.clsDALConfiguration objDALConfiguration = new BELNETIX.clsDALConfiguration();

            try
            {
                blnRetVal = objDALConfiguration.SelectRow(vintPK, ref rdtConfiguration);
            }
            catch (SqlException sqlex)
            {
                blnRetVal = false;
                // Every catch in this class sets the flag and then rethrows, so an exception
                // always reaches the caller and never becomes a false return.
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }
            return blnRetVal;
        }

        /// <summary>
        /// Fills the caller's table with all configuration rows; GetFeatureSet and both version
        /// methods call this and then read only row zero.
        /// </summary>
        public bool GetConfigurationRows(ref BELNETIX.dstConfiguration.tblConfigurationDataTable rdtConfiguration)
        {

            bool blnRetVal = true;

            BELNETIX.clsDALConfiguration objDALConfiguration = new BELNETIX.clsDALConfiguration();

            try
            {
                blnRetVal = objDALConfiguration.SelectRows(ref rdtConfiguration);
            }
            catch (SqlException sqlex)
            {
                blnRetVal = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }
            return blnRetVal;
        }

        /// <summary>
        /// Deletes the row with the given key through the DAL and returns its success flag.
        /// </summary>
        public bool DeleteConfigurationRow(int vintPK)
        {

            bool blnRetVal = true;

            BELNETIX.clsDALConfiguration objDALConfiguration = new BELNETIX.clsDALConfiguration();

            try
            {
                blnRetVal = objDALConfiguration.DeleteRow(vintPK);
            }
            catch (SqlException sqlex)
            {
                blnRetVal = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }
            return blnRetVal;
        }

        /// <summary>
        /// Removes rows through a single DAL call that takes no key or filter.
        /// </summary>
        public bool DeleteConfigurationRows()
        {

            bool blnRetVal = true;

            BELNETIX.clsDALConfiguration objDALConfiguration = new BELNETIX.clsDALConfiguration();

            try
            {
                blnRetVal = objDALConfiguration.DeleteRows();
            }
            catch (SqlException sqlex)
            {
                blnRetVal = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }
            return blnRetVal;
        }

        /// <summary>
        /// Validates first and inserts only when validation passes, so a failed check returns false
        /// with no database call. The caller's message list is passed by reference for the
        /// validator to fill. On success the DAL writes the new key into rintPKRowJustInserted.
        /// </summary>
        public bool InsertRow(BELNETIX.dstConfiguration.tblConfigurationRow vdrConfiguration, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {

            bool blnRetVal = true;

            BELNETIX.clsDALConfiguration objDALConfiguration = new BELNETIX.clsDALConfiguration();

            clsConfigurationValidate objValidate = new clsConfigurationValidate();

            try
            {
                if (objValidate.ValidateConfiguration(vdrConfiguration, ref rlsBLLMessage))
                {
                    blnRetVal = objDALConfiguration.InsertRow(vdrConfiguration, ref rintPKRowJustInserted);
                }
                else
                {
                    blnRetVal = false;
                }
            }
            catch (SqlException sqlex)
            {
                blnRetVal = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;

        }

        /// <summary>
        /// Same steps as the plain InsertRow, but the insert runs on the caller's connection and
        /// transaction, passed to the DAL by reference. This method neither commits nor rolls back,
        /// so finishing the transaction is left to the caller.
        /// </summary>
        public bool InsertRow(BELNETIX.dstConfiguration.tblConfigurationRow vdrConfiguration, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {

            bool blnRetVal = true;

            BELNETIX.clsDALConfiguration objDALConfiguration = new BELNETIX.clsDALConfiguration();

            clsConfigurationValidate objValidate = new clsConfigurationValidate();

            try
            {
                if (objValidate.ValidateConfiguration(vdrConfiguration, ref rlsBLLMessage))
                {
                    blnRetVal = objDALConfiguration.InsertRow(vdrConfiguration, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetVal = false;
                }
            }
            catch (SqlException sqlex)
            {
                blnRetVal = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;

        }

        /// <summary>
        /// Validates the row and updates it only when validation passes; an invalid row returns
        /// false and nothing is written.
        /// </summary>
        public bool UpdateRow(BELNETIX.dstConfiguration.tblConfigurationRow vdrConfiguration, ref List<clsBLLMessage> rlsBLLMessage)
        {

            bool blnRetVal = true;

            BELNETIX.clsDALConfiguration objDALConfiguration = new BELNETIX.clsDALConfiguration();

            clsConfigurationValidate objValidate = new clsConfigurationValidate();
            try
            {
                if (objValidate.ValidateConfiguration(vdrConfiguration, ref rlsBLLMessage))
                {
                    blnRetVal = objDALConfiguration.UpdateRow(vdrConfiguration);
                }
                else
                {
                    blnRetVal = false;
                }
            }
            catch (SqlException sqlex)
            {
                blnRetVal = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;

        }

        /// <summary>
        /// Transactional form of UpdateRow. The update uses the caller's connection and
        /// transaction, so it stands or falls with whatever the caller later commits or rolls back.
        /// </summary>
        public bool UpdateRow(BELNETIX.dstConfiguration.tblConfigurationRow vdrConfiguration, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {

            bool blnRetVal = true;

            BELNETIX.clsDALConfiguration objDALConfiguration = new BELNETIX.clsDALConfiguration();

            clsConfigurationValidate objValidate = new clsConfigurationValidate();
            try
            {
                if (objValidate.ValidateConfiguration(vdrConfiguration, ref rlsBLLMessage))
                {
                    blnRetVal = objDALConfiguration.UpdateRow(vdrConfiguration, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetVal = false;
                }
            }
            catch (SqlException sqlex)
            {
                blnRetVal = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;

        }

        /// <summary>
        /// Chooses update or insert from the row's key without running the validator and without
        /// touching the message list, unlike InsertRow and UpdateRow. For example, a key of 12
        /// updates row 12 and leaves rintPKRowJustInserted unchanged. A key of 0 or below inserts
        /// the row and receives the new key.
        /// </summary>
        public bool SaveRow(BELNETIX.dstConfiguration.tblConfigurationRow vdrConfiguration, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {

            bool blnRetVal = true;

            BELNETIX.clsDALConfiguration objDALConfiguration = new BELNETIX.clsDALConfiguration();

            try
            {
                // Any positive key is taken to mean the row already exists.
                if (vdrConfiguration.lngPKConfiguration > 0)
                {
                    blnRetVal = objDALConfiguration.UpdateRow(vdrConfiguration);
                }
                else
                {
                    blnRetVal = objDALConfiguration.InsertRow(vdrConfiguration, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException sqlex)
            {
                blnRetVal = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;

        }

        /// <summary>
        /// Same insert-or-update choice as the plain SaveRow, also without validation, but run on
        /// the caller's connection and transaction so it commits or rolls back with the rest of the
        /// caller's work.
        /// </summary>
        public bool SaveRow(BELNETIX.dstConfiguration.tblConfigurationRow vdrConfiguration, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {

            bool blnRetVal = true;

            BELNETIX.clsDALConfiguration objDALConfiguration = new BELNETIX.clsDALConfiguration();

            try
            {
                if (vdrConfiguration.lngPKConfiguration > 0)
                {
                    blnRetVal = objDALConfiguration.UpdateRow(vdrConfiguration, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetVal = objDALConfiguration.InsertRow(vdrConfiguration, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException sqlex)
            {
                blnRetVal = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;

        }

        /// <summary>
        /// Fills the caller's table with the rows whose variant foreign key is vintFK, as selected
        /// by the DAL.
        /// </summary>
        public bool GetRowsByFKVariant(int vintFK, ref BELNETIX.dstConfiguration.tblConfigurationDataTable rdtConfiguration)
        {

            bool blnRetVal = true;

            BELNETIX.clsDALConfiguration objDALConfiguration = new BELNETIX.clsDALConfiguration();

            try
            {
                blnRetVal = objDALConfiguration.SelectByFKVariant(vintFK, ref rdtConfiguration);
            }
            catch (SqlException sqlex)
            {
                blnRetVal = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }
            return blnRetVal;
        }

        /// <summary>
        /// Fills the caller's table with the rows filtered by the submitting user's foreign key
        /// vintFK.
        /// </summary>
        public bool GetRowsByFKUserOfSubmitter(int vintFK, ref BELNETIX.dstConfiguration.tblConfigurationDataTable rdtConfiguration)
        {

            bool blnRetVal = true;

            BELNETIX.clsDALConfiguration objDALConfiguration = new BELNETIX.clsDALConfiguration();

            try
            {
                blnRetVal = objDALConfiguration.SelectByFKUserOfSubmitter(vintFK, ref rdtConfiguration);
            }
            catch (SqlException sqlex)
            {
                blnRetVal = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }
            return blnRetVal;
        }

        /// <summary>
        /// Deletes the rows linked to the given variant key and returns the DAL's flag.
        /// </summary>
        public bool DeleteRowsByFKVariant(int vintFK)
        {

            bool blnRetVal = true;

            BELNETIX.clsDALConfiguration objDALConfiguration = new BELNETIX.clsDALConfiguration();

            try
            {
                blnRetVal = objDALConfiguration.DeleteByFKVariant(vintFK);
            }
            catch (SqlException sqlex)
            {
                blnRetVal = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }
            return blnRetVal;

        }

        /// <summary>
        /// Deletes the rows linked to the given submitting-user key and returns the DAL's flag.
        /// </summary>
        public bool DeleteRowsByFKUserOfSubmitter(int vintFK)
        {

            bool blnRetVal = true;

            BELNETIX.clsDALConfiguration objDALConfiguration = new BELNETIX.clsDALConfiguration();

            try
            {
                blnRetVal = objDALConfiguration.DeleteByFKUserOfSubmitter(vintFK);
            }
            catch (SqlException sqlex)
            {
                blnRetVal = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }
            return blnRetVal;

        }
        #endregion

        /// <summary>
        /// Keeps the version text from the first configuration row, and optionally its three
        /// numeric parts, in properties on this object. Callers create an instance, call one of the
        /// methods, then read the properties.
        /// </summary>
        public class clsDatabaseVersion
        {
            public string DatabaseVersion { get; set; }

            public int MajorPart { get; set; }
            public int MinorPart { get; set; }
            public int RevisionPart { get; set; }

            public bool GetDatabaseVersionDetails()
            {

                bool blnRetVal = true;

                clsConfiguration objBLLConfiguration = new clsConfiguration();

                BELNETIX.dstConfiguration.tblConfigurationDataTable dtConfiguration = new BELNETIX.dstConfiguration.tblConfigurationDataTable();



                try
                {
                    blnRetVal = objBLLConfiguration.GetConfigurationRows(ref dtConfiguration);

                    if (blnRetVal)
                    {
                        BELNETIX.dstConfiguration.tblConfigurationRow drConfiguration = (BELNETIX.dstConfiguration.tblConfigurationRow)dtConfiguration.Rows[0];

                        this.DatabaseVersion = drConfiguration.strVersion;

                        string[] strVersionSplit = this.DatabaseVersion.Split('.');

                        this.MajorPart = Convert.ToInt32(strVersionSplit[0]);
                        this.MinorPart = Convert.ToInt32(strVersionSplit[1]);
                        this.RevisionPart = Convert.ToInt32(strVersionSplit[2]);

                    }
                    else
                    {
                        // A failed read resets every property, so values from an earlier call on
                        // the same instance do not linger.
                        this.DatabaseVersion = "";

                        this.MajorPart = 0;
                        this.MinorPart = 0;
                        this.RevisionPart = 0;

                    }
                }
                catch (SqlException sqlex)
                {
                    blnRetVal = false;
                    throw;
                }
                catch (Exception ex)
                {
                    blnRetVal = false;
                    throw;
                }

                return blnRetVal;

            }

            /// <summary>
            /// Returns only the version text and leaves the numeric parts alone. When the read
            /// reports failure, the property is not changed, so a new instance returns null and a
            /// reused one returns its previous value.
            /// </summary>
            public string GetDatabaseVersion()
            {

                bool blnRetVal = true;

                clsConfiguration objBLLConfiguration = new clsConfiguration();

                BELNETIX.dstConfiguration.tblConfigurationDataTable dtConfiguration = new BELNETIX.dstConfiguration.tblConfigurationDataTable();



                try
                {
                    blnRetVal = objBLLConfiguration.GetConfigurationRows(ref dtConfiguration);

                    if (blnRetVal)
                    {
                        // As in the other readers, a successful read of an empty table throws here
                        // rather than giving an empty version.
                        BELNETIX.dstConfiguration.tblConfigurationRow drConfiguration = (BELNETIX.dstConfiguration.tblConfigurationRow)dtConfiguration.Rows[0];

                        this.DatabaseVersion = drConfiguration.strVersion;

                    }

                }
                catch (SqlException sqlex)
                {
                    blnRetVal = false;
                    throw;
                }
                catch (Exception ex)
                {
                    blnRetVal = false;
                    throw;
                }

                return this.DatabaseVersion;

            }


        }

    }
}
