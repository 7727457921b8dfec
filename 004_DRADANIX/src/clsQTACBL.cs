using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.IO;
using System.Linq;
using System.Reflection;
using ADODB;

namespace DRADANIX
{
    /// <summary>
    /// The entity layer's way into the payroll database. Entities are named: entity X is table
    /// tblX, class clsX and collection clsXs, and each property of clsX is a column of tblX without
    /// its type prefix (lng, str, dtm, bln, cur, dbl, int, byt, img; enm… keeps enm). The primary key is
    /// lngPKX and a foreign key to entity Y is lngFKY. Selects add the rows they read to the
    /// collection passed in, in key order, and return true when they found at least one (callers
    /// read Item(1) on true); failures other than opening are raised to the caller.
    /// </summary>
    public class clsQTACBL
    {
        private const string mstr_MODULE_NAME = "clsQTACBL";
        private static readonly string[] mastrTYPE_PREFIXES = { "lng", "str", "dtm", "bln", "cur", "dbl", "int", "byt", "img" };

        /// <summary>
        /// Which fields a select is to fill. Every select reads all columns of its table, so each
        /// choice gives the whole entity; the spellings of one choice are aliases of it.
        /// </summary>
        public enum QGoldFieldSelectionEnum
        {
            AllFields = 0,
            AllFieldsSelected = AllFields,
            QGoldFieldSelectionAll = AllFields,
            gintGOLD_ALL = AllFields,
            Stated = 1,
            QGoldFieldSelectionList = Stated,
            qgFieldSelect = Stated,
            QGoldFieldSelectionPrimaryKey = 2,
            qgEntitySelectionFieldsPK = QGoldFieldSelectionPrimaryKey
        }

        /// <summary>
        /// Order of a list select. Rows come in key order, which is ascending.
        /// </summary>
        public enum QGoldSortOrderEnum
        {
            Unsorted_0 = 0,
            qgSortNone = Unsorted_0,
            qgSortOrderNone = Unsorted_0,
            gintGOLD_SORT_NONE = Unsorted_0,
            gc_lngSortOrderIsAscending = 1
        }

        public enum qgEmployeesForCompanySelectOptions
        {
            qgSelectAll = 0
        }

        /// <summary>
        /// tblAutoEnrolHistory.lngenmSubmissionStatus of a row with no submission file: zero, as
        /// DraleRix.Pensions.Enums.SubmissionStatus.None.
        /// </summary>
        public enum SubmissionStatus
        {
            NoFileCreated = 0
        }

        /// <summary>
        /// tblAutoEnrolHistory.lngenmLetterStatus of a row that needs no letter: zero, the column's
        /// default.
        /// </summary>
        public enum LetterStatus
        {
            NoLetterRequired = 0
        }

        /// <summary>
        /// The entities of this layer by name; Item(name).Name is the name to pass to the QGold
        /// members.
        /// </summary>
        public static readonly clsEntityConstants gcollEntityConstants = new clsEntityConstants();

        private SqlConnection mcnnQGold;
        private readonly Dictionary<string, clsEntityMap> mdicEntityMaps = new Dictionary<string, clsEntityMap>(StringComparer.OrdinalIgnoreCase);

        /// <summary>
        /// The kind of database; the callers set 1, SQL Server, the only kind there is.
        /// </summary>
        public int QGoldDatabaseType { get; set; }

        /// <summary>
        /// Opens the database named by its file (with or without .mdf) on the server vstrDataSource
        /// with SQL Server authentication (user sa when none is given); vstrConnectString adds
        /// further settings and vstrTimeOut is the connect timeout in seconds. The folder and the
        /// provider name the file-based database of old and are not needed for a server, nor is the
        /// last flag, which its one caller passes False. Returns false when the database cannot be
        /// opened.
        /// </summary>
        public bool QGoldOpenConnection(string vstrDatabaseFile, string vstrDatabaseFolder, string vstrPassword, string vstrProvider,
            string vstrDataSource, string vstrConnectString, string vstrUserID, string vstrTimeOut, bool vblnOption = false)
        {
            string strDatabaseName = Path.GetFileName(vstrDatabaseFile);
            if (strDatabaseName.EndsWith(".mdf", StringComparison.OrdinalIgnoreCase))
            {
                strDatabaseName = strDatabaseName.Substring(0, strDatabaseName.Length - 4);
            }

            SqlConnectionStringBuilder objBuilder = new SqlConnectionStringBuilder();
            objBuilder.DataSource = vstrDataSource;
            objBuilder.InitialCatalog = strDatabaseName;
            objBuilder.UserID = string.IsNullOrEmpty(vstrUserID) ? "sa" : vstrUserID;
            objBuilder.Password = vstrPassword ?? "";
            if (int.TryParse(vstrTimeOut, out int intTimeOut))
            {
                objBuilder.ConnectTimeout = intTimeOut;
            }
            string strConnectionString = objBuilder.ConnectionString;
            if (!string.IsNullOrEmpty(vstrConnectString) && vstrConnectString.Trim() != "")
            {
                strConnectionString += ";" + vstrConnectString.Trim();
            }

            try
            {
                QGoldCloseConnection();
                mcnnQGold = new SqlConnection(strConnectionString);
                mcnnQGold.Open();
                mdicEntityMaps.Clear();
                return true;
            }
            catch (Exception)
            {
                mcnnQGold = null;
                return false;
            }
        }

        public bool QGoldCloseConnection()
        {
            if (mcnnQGold != null)
            {
                mcnnQGold.Close();
                mcnnQGold = null;
            }
            return true;
        }

        /// <summary>
        /// Runs the query and leaves its rows in rrstRecordset (made when Nothing is passed). The
        /// cursor type is always that of a static client-side cursor.
        /// </summary>
        public bool QGoldSelectRecordset(string vstrSQL, ref Recordset rrstRecordset, int vintCursorType)
        {
            try
            {
                if (rrstRecordset == null)
                {
                    rrstRecordset = new Recordset();
                }
                using (SqlCommand cmdSelect = NewCommand(vstrSQL))
                {
                    rrstRecordset.Open(cmdSelect);
                }
                return true;
            }
            catch (Exception)
            {
                throw;
            }
        }

        /// <summary>
        /// The employees of a company, as a recordset of tblEmployee rows. The flag and the option
        /// that its caller passes (True, qgSelectAll) select them all.
        /// </summary>
        public bool TALMEVIKSelectEmployeesForCompanyRst(int vlngPKCompany, bool vblnOption, ref Recordset rrstRecordset,
            qgEmployeesForCompanySelectOptions venmSelectOption)
        {
            try
            {
                if (rrstRecordset == null)
                {
                    rrstRecordset = new Recordset();
                }
                using (SqlCommand cmdSelect = NewCommand("SELECT * FROM tblEmployee WHERE lngFKCompany = @p0 ORDER BY lngPKEmployee", vlngPKCompany))
                {
                    rrstRecordset.Open(cmdSelect);
                }
                return true;
            }
            catch (Exception)
            {
                throw;
            }
        }

        /// <summary>
        /// The entity with the given key; true when it was found.
        /// </summary>
        public bool QGoldSelectEntity(string vstrEntity, object vvntPK, object robjCollection)
        {
            return SelectWhere(vstrEntity, "lngPK" + vstrEntity + " = @p0", robjCollection, vvntPK) > 0;
        }

        /// <summary>
        /// The entities whose foreign key to vstrFKEntity is vvntFK. The callers that pass a last
        /// argument pass an empty string.
        /// </summary>
        public bool QGoldSelectEntityByFK(string vstrEntity, string vstrFKEntity, object vvntFK, object robjCollection, string vstrOption = "")
        {
            return SelectWhere(vstrEntity, "lngFK" + vstrFKEntity + " = @p0", robjCollection, vvntFK) > 0;
        }

        /// <summary>
        /// Every entity of the table.
        /// </summary>
        public bool QGoldSelectEntities(string vstrEntity, QGoldFieldSelectionEnum venmFieldSelection, object robjCollection,
            object vobjFields = null, QGoldSortOrderEnum venmSortOrder = QGoldSortOrderEnum.Unsorted_0)
        {
            return SelectWhere(vstrEntity, "1 = 1", robjCollection) > 0;
        }

        /// <summary>
        /// Every row of a look-up table.
        /// </summary>
        public bool QGoldSelectEntitiesLookup(string vstrEntity, QGoldFieldSelectionEnum venmFieldSelection, object robjCollection)
        {
            return QGoldSelectEntities(vstrEntity, venmFieldSelection, robjCollection);
        }

        /// <summary>
        /// The entity added last (highest key); true when the table has one.
        /// </summary>
        public bool QGoldSelectEntityLatest(string vstrEntity, QGoldFieldSelectionEnum venmFieldSelection, object robjCollection)
        {
            string strPK = "lngPK" + vstrEntity;
            return SelectWhere(vstrEntity, strPK + " = (SELECT MAX(" + strPK + ") FROM tbl" + vstrEntity + ")", robjCollection) > 0;
        }

        public bool QGoldSelectCompanies(object robjCollection)
        {
            return QGoldSelectEntities("Company", QGoldFieldSelectionEnum.AllFields, robjCollection);
        }

        public bool QGoldSelectAdditionsForCompany(int vlngPKCompany, object robjCollection)
        {
            return SelectWhere("AdditionDeduction", "lngFKCompany = @p0 AND blnAddition = 1", robjCollection, vlngPKCompany) > 0;
        }

        public bool QGoldSelectDeductionsForCompany(int vlngPKCompany, object robjCollection)
        {
            return SelectWhere("AdditionDeduction", "lngFKCompany = @p0 AND blnAddition = 0", robjCollection, vlngPKCompany) > 0;
        }

        public bool QGoldSelectDepartmentsForCompany(int vlngPKCompany, object robjCollection)
        {
            return QGoldSelectEntityByFK("Department", "Company", vlngPKCompany, robjCollection);
        }

        public bool QGoldSelectDivisionsForCompany(int vlngPKCompany, object robjCollection)
        {
            return QGoldSelectEntityByFK("Division", "Company", vlngPKCompany, robjCollection);
        }

        public bool QGoldSelectLocationsForCompany(int vlngPKCompany, object robjCollection)
        {
            return QGoldSelectEntityByFK("Location", "Company", vlngPKCompany, robjCollection);
        }

        public bool QGoldSelectGLCodesForCompany(int vlngPKCompany, object robjCollection)
        {
            return QGoldSelectEntityByFK("GeneralLedger", "Company", vlngPKCompany, robjCollection);
        }

        public bool QGoldSelectUserCompanysForCompany(int vlngPKCompany, object robjCollection)
        {
            return QGoldSelectEntityByFK("UserCompany", "Company", vlngPKCompany, robjCollection);
        }

        public bool QGoldSelectCompanyPensionFunds(int vlngPKCompany, object robjCollection)
        {
            return QGoldSelectEntityByFK("PensionFund", "Company", vlngPKCompany, robjCollection);
        }

        public bool QGoldSelectCompanyStandardGLCodes(int vlngPKCompany, object robjCollection)
        {
            return QGoldSelectEntityByFK("CompanyStandardGL", "Company", vlngPKCompany, robjCollection);
        }

        public bool QGoldSelectCompanyWeeksForCompany(int vlngPKCompany, object robjCollection)
        {
            return QGoldSelectEntityByFK("CompanyWeek", "Company", vlngPKCompany, robjCollection);
        }

        public bool QGoldSelectCompanyTwoWeeksForCompany(int vlngPKCompany, object robjCollection)
        {
            return QGoldSelectEntityByFK("CompanyTwoWeek", "Company", vlngPKCompany, robjCollection);
        }

        public bool QGoldSelectCompanyFourWeeksForCompany(int vlngPKCompany, object robjCollection)
        {
            return QGoldSelectEntityByFK("CompanyFourWeek", "Company", vlngPKCompany, robjCollection);
        }

        public bool QGoldSelectCompanyMonthsForCompany(int vlngPKCompany, object robjCollection)
        {
            return QGoldSelectEntityByFK("CompanyMonth", "Company", vlngPKCompany, robjCollection);
        }

        public bool QGoldSelectPeriodWeeksForTaxYear(int vlngPKLUTaxYear, object robjCollection)
        {
            return QGoldSelectEntityByFK("PeriodWeek", "LUTaxYear", vlngPKLUTaxYear, robjCollection);
        }

        public bool QGoldSelectPeriodMonthsForTaxYear(int vlngPKLUTaxYear, object robjCollection)
        {
            return QGoldSelectEntityByFK("PeriodMonth", "LUTaxYear", vlngPKLUTaxYear, robjCollection);
        }

        /// <summary>
        /// An employee's pays, in key order.
        /// </summary>
        public bool QGoldSelectPayForEmployee(int vlngPKEmployee, object robjCollection)
        {
            return QGoldSelectEntityByFK("Pay", "Employee", vlngPKEmployee, robjCollection);
        }

        /// <summary>
        /// An employee's rows of last year's pay, oldest pay date first, so the latest is the last.
        /// </summary>
        public bool QGoldSelectLastYearPaysLatestbyEmployee(int vlngPKEmployee, object robjCollection)
        {
            return SelectWhere("LastYearPay", "lngFKEmployee = @p0", robjCollection, new object[] { vlngPKEmployee }, "dtmPayDate, lngPKLastYearPay") > 0;
        }

        public bool QGoldSelectPaySickForEmployee(int vlngPKEmployee, object robjCollection)
        {
            return SelectForEmployeesPays("PaySick", vlngPKEmployee, robjCollection);
        }

        public bool QGoldSelectPaySMPForEmployee(int vlngPKEmployee, object robjCollection)
        {
            return SelectForEmployeesPays("PaySMP", vlngPKEmployee, robjCollection);
        }

        public bool QGoldSelectPaySAPForEmployee(int vlngPKEmployee, object robjCollection)
        {
            return SelectForEmployeesPays("PaySAP", vlngPKEmployee, robjCollection);
        }

        public bool QGoldSelectPayASPPForEmployee(int vlngPKEmployee, object robjCollection)
        {
            return SelectForEmployeesPays("PayASPP", vlngPKEmployee, robjCollection);
        }

        public bool QGoldSelectPayshPPforEmployee(int vlngPKEmployee, object robjCollection)
        {
            return SelectForEmployeesPays("PaySharedPL", vlngPKEmployee, robjCollection);
        }

        /// <summary>
        /// Inserts the entity and sets its key, also returned in rlngNewPK. Properties left unset
        /// (a string that is Nothing, a date that is Date.MinValue) take the column's default.
        /// </summary>
        public bool QGoldInsertEntity(string vstrEntity, object vobjEntity, ref int rlngNewPK)
        {
            try
            {
                clsEntityMap objMap = GetEntityMap(vstrEntity, vobjEntity.GetType());
                List<string> lstColumns = new List<string>();
                List<object> lstValues = new List<object>();
                objMap.GetValues(vobjEntity, lstColumns, lstValues);

                string strSQL = lstColumns.Count == 0
                    ? "INSERT INTO tbl" + vstrEntity + " DEFAULT VALUES"
                    : "INSERT INTO tbl" + vstrEntity + " (" + string.Join(", ", lstColumns) + ") VALUES ("
                        + string.Join(", ", lstColumns.Select((c, i) => "@p" + i)) + ")";
                using (SqlCommand cmdInsert = NewCommand(strSQL + "; SELECT CAST(SCOPE_IDENTITY() AS int)", lstValues.ToArray()))
                {
                    rlngNewPK = Convert.ToInt32(cmdInsert.ExecuteScalar());
                }
                objMap.SetPK(vobjEntity, rlngNewPK);
                return true;
            }
            catch (Exception)
            {
                throw;
            }
        }

        public bool QGoldInsertEntity(string vstrEntity, object vobjEntity)
        {
            int lngNewPK = 0;
            return QGoldInsertEntity(vstrEntity, vobjEntity, ref lngNewPK);
        }

        /// <summary>
        /// Writes the entity's properties to its row; true when the row exists. Unset properties
        /// keep the stored value.
        /// </summary>
        public bool QGoldUpdateEntity(string vstrEntity, object vobjEntity)
        {
            try
            {
                clsEntityMap objMap = GetEntityMap(vstrEntity, vobjEntity.GetType());
                List<string> lstColumns = new List<string>();
                List<object> lstValues = new List<object>();
                objMap.GetValues(vobjEntity, lstColumns, lstValues);
                if (lstColumns.Count == 0)
                {
                    return false;
                }
                lstValues.Add(objMap.GetPK(vobjEntity));

                string strSQL = "UPDATE tbl" + vstrEntity + " SET " + string.Join(", ", lstColumns.Select((c, i) => c + " = @p" + i))
                    + " WHERE " + objMap.PKColumn + " = @p" + lstColumns.Count;
                using (SqlCommand cmdUpdate = NewCommand(strSQL, lstValues.ToArray()))
                {
                    return cmdUpdate.ExecuteNonQuery() > 0;
                }
            }
            catch (Exception)
            {
                throw;
            }
        }

        /// <summary>
        /// Deletes the entity's row; true when there was one.
        /// </summary>
        public bool QGoldDeleteEntity(string vstrEntity, object vobjEntity)
        {
            try
            {
                clsEntityMap objMap = GetEntityMap(vstrEntity, vobjEntity.GetType());
                using (SqlCommand cmdDelete = NewCommand("DELETE FROM tbl" + vstrEntity + " WHERE " + objMap.PKColumn + " = @p0", objMap.GetPK(vobjEntity)))
                {
                    return cmdDelete.ExecuteNonQuery() > 0;
                }
            }
            catch (Exception)
            {
                throw;
            }
        }

        /// <summary>
        /// The rows of a pay-linked table (lngFKPay) that belong to the employee's pays, in the
        /// order of the pays, so the last is the latest.
        /// </summary>
        private bool SelectForEmployeesPays(string vstrEntity, int vlngPKEmployee, object robjCollection)
        {
            return SelectWhere(vstrEntity, "lngFKPay IN (SELECT lngPKPay FROM tblPay WHERE lngFKEmployee = @p0)", robjCollection,
                new object[] { vlngPKEmployee }, "lngFKPay, lngPK" + vstrEntity) > 0;
        }

        private int SelectWhere(string vstrEntity, string vstrWhere, object robjCollection, params object[] vavntValues)
        {
            return SelectWhere(vstrEntity, vstrWhere, robjCollection, vavntValues, "lngPK" + vstrEntity);
        }

        /// <summary>
        /// Adds the rows of tblX that meet the condition to the collection, in the given order;
        /// returns how many were added.
        /// </summary>
        private int SelectWhere(string vstrEntity, string vstrWhere, object robjCollection, object[] vavntValues, string vstrOrderBy)
        {
            try
            {
                IEntityCollection objCollection = (IEntityCollection)robjCollection;
                clsEntityMap objMap = GetEntityMap(vstrEntity, objCollection.EntityType);
                int intCount = 0;
                using (SqlCommand cmdSelect = NewCommand("SELECT * FROM tbl" + vstrEntity + " WHERE " + vstrWhere + " ORDER BY " + vstrOrderBy, vavntValues))
                using (SqlDataReader rdrRows = cmdSelect.ExecuteReader())
                {
                    while (rdrRows.Read())
                    {
                        objMap.Fill(objCollection.AddEntity(), rdrRows);
                        intCount++;
                    }
                }
                return intCount;
            }
            catch (Exception)
            {
                throw;
            }
        }

        private SqlCommand NewCommand(string vstrSQL, params object[] vavntValues)
        {
            SqlCommand cmdNew = new SqlCommand(vstrSQL, mcnnQGold);
            for (int intIndex = 0; intIndex < vavntValues.Length; intIndex++)
            {
                object objValue = vavntValues[intIndex];
                // A time of day alone (date 01/01/0001) goes as ADO's date variant carries it, on 30/12/1899.
                if (objValue is DateTime dtmValue && dtmValue.Ticks < TimeSpan.TicksPerDay) objValue = DateTime.FromOADate(dtmValue.ToOADate());
                cmdNew.Parameters.AddWithValue("@p" + intIndex, objValue ?? DBNull.Value);
            }
            return cmdNew;
        }

        /// <summary>
        /// Pairs the properties of the entity class with the columns of its table, read once a
        /// connection from the table itself.
        /// </summary>
        private clsEntityMap GetEntityMap(string vstrEntity, Type vtypEntity)
        {
            string strKey = vstrEntity + "|" + vtypEntity.FullName;
            if (!mdicEntityMaps.TryGetValue(strKey, out clsEntityMap objMap))
            {
                List<string> lstColumns = new List<string>();
                using (SqlCommand cmdColumns = NewCommand("SELECT * FROM tbl" + vstrEntity + " WHERE 1 = 0"))
                using (SqlDataReader rdrColumns = cmdColumns.ExecuteReader())
                {
                    for (int intIndex = 0; intIndex < rdrColumns.FieldCount; intIndex++)
                    {
                        lstColumns.Add(rdrColumns.GetName(intIndex));
                    }
                }
                objMap = new clsEntityMap(vstrEntity, vtypEntity, lstColumns);
                mdicEntityMaps[strKey] = objMap;
            }
            return objMap;
        }

        /// <summary>
        /// The columns of one table against the properties of its entity class.
        /// </summary>
        private class clsEntityMap
        {
            private readonly List<KeyValuePair<PropertyInfo, string>> mlstFields = new List<KeyValuePair<PropertyInfo, string>>();
            private readonly PropertyInfo mprpPK;

            public readonly string PKColumn;

            public clsEntityMap(string vstrEntity, Type vtypEntity, List<string> vlstColumns)
            {
                PKColumn = "lngPK" + vstrEntity;
                foreach (PropertyInfo prpField in vtypEntity.GetProperties(BindingFlags.Public | BindingFlags.Instance))
                {
                    string strColumn = mastrTYPE_PREFIXES.Select(p => vlstColumns.FirstOrDefault(c => string.Equals(c, p + prpField.Name, StringComparison.OrdinalIgnoreCase)))
                        .FirstOrDefault(c => c != null);
                    if (strColumn == null || !prpField.CanWrite)
                    {
                        continue;
                    }
                    if (string.Equals(strColumn, PKColumn, StringComparison.OrdinalIgnoreCase))
                    {
                        mprpPK = prpField;
                    }
                    mlstFields.Add(new KeyValuePair<PropertyInfo, string>(prpField, strColumn));
                }
                if (mprpPK == null)
                {
                    throw new InvalidOperationException(mstr_MODULE_NAME + ": " + vtypEntity.Name + " has no property for " + PKColumn + " of tbl" + vstrEntity + ".");
                }
            }

            public object GetPK(object vobjEntity)
            {
                return mprpPK.GetValue(vobjEntity);
            }

            public void SetPK(object vobjEntity, int vlngPK)
            {
                mprpPK.SetValue(vobjEntity, Convert.ChangeType(vlngPK, mprpPK.PropertyType));
            }

            /// <summary>
            /// The columns and values to write: every property but the key that is set.
            /// </summary>
            public void GetValues(object vobjEntity, List<string> rlstColumns, List<object> rlstValues)
            {
                foreach (KeyValuePair<PropertyInfo, string> kvpField in mlstFields)
                {
                    object objValue = kvpField.Key.GetValue(vobjEntity);
                    if (kvpField.Key == mprpPK || objValue == null || (objValue is DateTime dtmValue && dtmValue == DateTime.MinValue))
                    {
                        continue;
                    }
                    rlstColumns.Add(kvpField.Value);
                    rlstValues.Add(objValue);
                }
            }

            /// <summary>
            /// Sets the properties from the current row; a NULL leaves the property as it is.
            /// </summary>
            public void Fill(object vobjEntity, SqlDataReader vrdrRow)
            {
                foreach (KeyValuePair<PropertyInfo, string> kvpField in mlstFields)
                {
                    object objValue = vrdrRow[kvpField.Value];
                    if (objValue != DBNull.Value)
                    {
                        kvpField.Key.SetValue(vobjEntity, Convert.ChangeType(objValue, kvpField.Key.PropertyType));
                    }
                }
            }
        }
    }

    /// <summary>
    /// The entity names of this layer: every class clsX with a key property PKX.
    /// </summary>
    public class clsEntityConstants
    {
        private readonly Dictionary<string, clsEntityConstant> mdicEntities = typeof(clsEntityConstants).Assembly.GetTypes()
            .Where(t => t.IsPublic && t.Name.StartsWith("cls") && t.GetProperty("PK" + t.Name.Substring(3)) != null)
            .Select(t => new clsEntityConstant(t.Name.Substring(3)))
            .ToDictionary(c => c.Name, StringComparer.OrdinalIgnoreCase);

        [System.Runtime.CompilerServices.IndexerName("Item")]
        public clsEntityConstant this[string vstrEntity]
        {
            get { return mdicEntities[vstrEntity]; }
        }
    }

    public class clsEntityConstant
    {
        public clsEntityConstant(string vstrName)
        {
            Name = vstrName;
        }

        public string Name { get; }
    }
}
