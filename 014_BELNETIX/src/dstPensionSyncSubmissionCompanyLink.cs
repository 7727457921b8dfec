/*
 * Defines a typed in-memory table with an auto-numbered integer key and two nullable integer
 * columns, plus a row type whose properties wrap untyped column access in int casts. The
 * constructor fixes the column names, and the row accessors repeat the same literal strings, so a
 * rename must change both places. Rows come from NewRow, which goes through NewRowFromBuilder to
 * produce this row class. The typed indexer and Count are thin views over Rows.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstPensionSyncSubmissionCompanyLink : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblPensionSyncSubmissionCompanyLinkDataTable : global::System.Data.TypedTableBase<tblPensionSyncSubmissionCompanyLinkRow> {
            
            public tblPensionSyncSubmissionCompanyLinkDataTable() {
                this.TableName = "tblPensionSyncSubmissionCompanyLink";
                global::System.Data.DataColumn columnlngPKPensionSyncSubmissionCompanyLink = this.Columns.Add("lngPKPensionSyncSubmissionCompanyLink", typeof(int));
                columnlngPKPensionSyncSubmissionCompanyLink.AutoIncrement = true;
                // Counting down from -1 hands out -1, then -2, then -3, keeping keys made in
                // memory negative and apart from any non-negative keys read in.
                columnlngPKPensionSyncSubmissionCompanyLink.AutoIncrementSeed = -1;
                columnlngPKPensionSyncSubmissionCompanyLink.AutoIncrementStep = -1;
                // Making the column the primary key adds a uniqueness rule, so a second row with
                // the same key value cannot be added.
                columnlngPKPensionSyncSubmissionCompanyLink.AllowDBNull = false;
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKPensionSyncSubmissionCompanyLink };
                // Unlike the key, these columns accept DBNull, and that is the case the row
                // getters turn into an exception.
                this.Columns.Add("lngFKCompany", typeof(int));
                this.Columns.Add("lngFKPensionSyncTransaction", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblPensionSyncSubmissionCompanyLinkRow this[int index] {
                get {
                    return ((tblPensionSyncSubmissionCompanyLinkRow)(this.Rows[index]));
                }
            }
            
            public tblPensionSyncSubmissionCompanyLinkRow NewtblPensionSyncSubmissionCompanyLinkRow() {
                // The result has this table's columns and an assigned key, but it is not counted
                // in Count until it is passed to Rows.Add.
                return ((tblPensionSyncSubmissionCompanyLinkRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblPensionSyncSubmissionCompanyLinkRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                // This reports the concrete row class that the base table expects, matching what
                // NewRowFromBuilder creates.
                return typeof(tblPensionSyncSubmissionCompanyLinkRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblPensionSyncSubmissionCompanyLinkRow : global::System.Data.DataRow {
            
            internal tblPensionSyncSubmissionCompanyLinkRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKPensionSyncSubmissionCompanyLink {
                get {
                    // There is no try block here, since the key column cannot hold DBNull.
                    return ((int)(this["lngPKPensionSyncSubmissionCompanyLink"]));
                }
                set {
                    this["lngPKPensionSyncSubmissionCompanyLink"] = value;
                }
            }
            
            public int lngFKCompany {
                get {
                    try {
                        return ((int)(this["lngFKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCompany\' in table \'tblPensionSyncSubmissionCompanyLink\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKCompany"] = value;
                }
            }
            
            public int lngFKPensionSyncTransaction {
                get {
                    try {
                        return ((int)(this["lngFKPensionSyncTransaction"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPensionSyncTransaction\' in table \'tblPensionSyncSubmissionCompanyLink\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPensionSyncTransaction"] = value;
                }
            }
        }
    }
}
