/*
 * Models a typed in-memory table of one auto-numbered integer key and two nullable integer
 * columns, with a row class exposing each column as an int property. The schema is built in the
 * table constructor. The row properties index columns by name, so the strings in both must agree.
 * NewRow yields rows of this class by way of NewRowFromBuilder. Reading a column that holds DBNull
 * through a property throws StrongTypingException instead of returning 0.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstPensionSyncSubmissionPayLink : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblPensionSyncSubmissionPayLinkDataTable : global::System.Data.TypedTableBase<tblPensionSyncSubmissionPayLinkRow> {
            
            public tblPensionSyncSubmissionPayLinkDataTable() {
                this.TableName = "tblPensionSyncSubmissionPayLink";
                global::System.Data.DataColumn columnlngPKPensionSyncSubmissionPayLink = this.Columns.Add("lngPKPensionSyncSubmissionPayLink", typeof(int));
                columnlngPKPensionSyncSubmissionPayLink.AutoIncrement = true;
                // With seed -1 and step -1, locally created rows get the keys -1, -2, -3 and so
                // on, which stay negative and do not overlap zero-or-positive keys loaded later.
                columnlngPKPensionSyncSubmissionPayLink.AutoIncrementSeed = -1;
                columnlngPKPensionSyncSubmissionPayLink.AutoIncrementStep = -1;
                columnlngPKPensionSyncSubmissionPayLink.AllowDBNull = false;
                // Because the key is the primary key, it is also unique, so adding a row with a
                // duplicate key value is refused.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKPensionSyncSubmissionPayLink };
                // These two columns allow DBNull, so a new row leaves them unset until a setter
                // assigns an int.
                this.Columns.Add("lngFKPay", typeof(int));
                this.Columns.Add("lngFKPensionSyncTransaction", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblPensionSyncSubmissionPayLinkRow this[int index] {
                get {
                    // The cast is valid because every row in this table comes from
                    // NewRowFromBuilder. An index of Count or more, or below 0, fails in Rows.
                    return ((tblPensionSyncSubmissionPayLinkRow)(this.Rows[index]));
                }
            }
            
            public tblPensionSyncSubmissionPayLinkRow NewtblPensionSyncSubmissionPayLinkRow() {
                return ((tblPensionSyncSubmissionPayLinkRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                // The row constructor is internal, so rows of this type come only from here.
                return new tblPensionSyncSubmissionPayLinkRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblPensionSyncSubmissionPayLinkRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblPensionSyncSubmissionPayLinkRow : global::System.Data.DataRow {
            
            internal tblPensionSyncSubmissionPayLinkRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKPensionSyncSubmissionPayLink {
                get {
                    // The key needs no cast guard, since it disallows DBNull and gets a value from
                    // auto-increment.
                    return ((int)(this["lngPKPensionSyncSubmissionPayLink"]));
                }
                set {
                    this["lngPKPensionSyncSubmissionPayLink"] = value;
                }
            }
            
            public int lngFKPay {
                get {
                    try {
                        return ((int)(this["lngFKPay"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPay\' in table \'tblPensionSyncSubmissionPayLink\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPay"] = value;
                }
            }
            
            public int lngFKPensionSyncTransaction {
                get {
                    try {
                        return ((int)(this["lngFKPensionSyncTransaction"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKPensionSyncTransaction\' in table \'tblPensionSyncSubmissionPayLink\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKPensionSyncTransaction"] = value;
                }
            }
        }
    }
}
