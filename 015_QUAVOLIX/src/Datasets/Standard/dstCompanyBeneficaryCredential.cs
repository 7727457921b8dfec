/*
 * Holds the typed table and row classes for records that tie a beneficiary id, a company id and a
 * credential id together under an auto-numbered key. The constructor defines the four int columns.
 * DataTable routes row creation through NewRowFromBuilder, so rows are
 * tblCompanyBeneficaryCredentialRow objects, and each property reads or writes its column by name.
 * Only the key column is non-null; reading DBNull from any of the other three throws
 * StrongTypingException.
 */
namespace QUAVOLIX.Datasets.Standard {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstCompanyBeneficaryCredential : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblCompanyBeneficaryCredentialDataTable : global::System.Data.TypedTableBase<tblCompanyBeneficaryCredentialRow> {
            
            /// <summary>
            /// The column names here are the same strings the row properties index by. Renaming
            /// only one side makes the property throw ArgumentException at first access.
            /// </summary>
            public tblCompanyBeneficaryCredentialDataTable() {
                this.TableName = "tblCompanyBeneficaryCredential";
                global::System.Data.DataColumn columnlngPKCompanyBeneficaryCredential = this.Columns.Add("lngPKCompanyBeneficaryCredential", typeof(int));
                columnlngPKCompanyBeneficaryCredential.AutoIncrement = true;
                // New rows are numbered downward (-1, -2, -3 and onward) in the order the table
                // creates them.
                columnlngPKCompanyBeneficaryCredential.AutoIncrementSeed = -1;
                columnlngPKCompanyBeneficaryCredential.AutoIncrementStep = -1;
                columnlngPKCompanyBeneficaryCredential.AllowDBNull = false;
                // This single column is the primary key, so adding a second row with the same key
                // throws ConstraintException.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKCompanyBeneficaryCredential };
                // The three link columns allow DBNull and carry no uniqueness rule, so the same
                // combination can appear in several rows.
                this.Columns.Add("lngFKBeneficiary", typeof(int));
                this.Columns.Add("lngFKCompany", typeof(int));
                this.Columns.Add("lngFKCredential", typeof(int));
            }
            
            /// <summary>
            /// Counts rows still pending deletion as well as live ones.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Makes every row created by the table a tblCompanyBeneficaryCredentialRow, so callers
            /// can cast the result of NewRow.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblCompanyBeneficaryCredentialRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblCompanyBeneficaryCredentialRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblCompanyBeneficaryCredentialRow : global::System.Data.DataRow {
            
            internal tblCompanyBeneficaryCredentialRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// Read with a bare cast, since the column is non-null and filled automatically.
            /// </summary>
            public int lngPKCompanyBeneficaryCredential {
                get {
                    return ((int)(this["lngPKCompanyBeneficaryCredential"]));
                }
                set {
                    this["lngPKCompanyBeneficaryCredential"] = value;
                }
            }
            
            public int lngFKBeneficiary {
                get {
                    try {
                        return ((int)(this["lngFKBeneficiary"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        // The message is fixed text naming the column and table, and the
                        // InvalidCastException is kept as the inner exception.
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKBeneficiary\' in table \'tblCompanyBeneficaryCredential\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKBeneficiary"] = value;
                }
            }
            
            public int lngFKCompany {
                get {
                    try {
                        return ((int)(this["lngFKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCompany\' in table \'tblCompanyBeneficaryCredential\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKCompany"] = value;
                }
            }
            
            /// <summary>
            /// Follows the same pattern as the other link properties. Only int values can be set,
            /// so this property cannot clear the column.
            /// </summary>
            public int lngFKCredential {
                get {
                    try {
                        return ((int)(this["lngFKCredential"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCredential\' in table \'tblCompanyBeneficaryCredential\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKCredential"] = value;
                }
            }
        }
    }
}
