/*
 * Holds rows of five integer reference columns under one auto-numbered integer key, with typed row
 * access. The constructor defines the key and the other columns. NewRow runs through
 * NewRowFromBuilder, so each row is a tblIRRemittanceExcludeCTRow and the indexer's cast cannot
 * fail on type. Only the key column is constrained. The other five columns accept DBNull, and
 * their getters turn a DBNull read into StrongTypingException. The typed setters accept only int,
 * so clearing one of those columns back to DBNull has to go through the row's own indexer.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstIRRemittanceExcludeCT : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblIRRemittanceExcludeCTDataTable : global::System.Data.TypedTableBase<tblIRRemittanceExcludeCTRow> {
            
            public tblIRRemittanceExcludeCTDataTable() {
                this.TableName = "tblIRRemittanceExcludeCT";
                // The key counts down from -1 by -1, so the first three rows added without a key
                // get -1, -2 and -3.
                global::System.Data.DataColumn columnlngPKIRRemittanceExcludeCT = this.Columns.Add("lngPKIRRemittanceExcludeCT", typeof(int));
                columnlngPKIRRemittanceExcludeCT.AutoIncrement = true;
                columnlngPKIRRemittanceExcludeCT.AutoIncrementSeed = -1;
                columnlngPKIRRemittanceExcludeCT.AutoIncrementStep = -1;
                // Nulls are refused outright here; all the other columns are added with default
                // settings and allow DBNull.
                columnlngPKIRRemittanceExcludeCT.AllowDBNull = false;
                // The primary key brings a unique constraint, so adding or changing a row to a key
                // that is already present throws.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKIRRemittanceExcludeCT };
                this.Columns.Add("lngFKCompany", typeof(int));
                this.Columns.Add("lngFKLUPayFrequency", typeof(int));
                this.Columns.Add("lngFKLUTaxYear", typeof(int));
                this.Columns.Add("lngFKUser", typeof(int));
                // lngPKReportIRRemittance is added as an ordinary nullable int column; it is not
                // part of PrimaryKey and has no unique constraint in this table.
                this.Columns.Add("lngPKReportIRRemittance", typeof(int));
            }
            
            public int Count {
                get {
                    // The count includes rows whose deletion has not yet been accepted, because
                    // Rows keeps them until then.
                    return this.Rows.Count;
                }
            }
            
            public tblIRRemittanceExcludeCTRow this[int index] {
                get {
                    // The cast is sound because every row is built by NewRowFromBuilder; an index
                    // outside 0 to Count - 1 throws from Rows.
                    return ((tblIRRemittanceExcludeCTRow)(this.Rows[index]));
                }
            }
            
            public tblIRRemittanceExcludeCTRow NewtblIRRemittanceExcludeCTRow() {
                // The new row is detached, with defaults filled in; it belongs to the table only
                // after Rows.Add.
                return ((tblIRRemittanceExcludeCTRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                // DataTable.NewRow calls this override, which is how the typed row class is
                // substituted for a plain DataRow.
                return new tblIRRemittanceExcludeCTRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblIRRemittanceExcludeCTRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblIRRemittanceExcludeCTRow : global::System.Data.DataRow {
            
            internal tblIRRemittanceExcludeCTRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKIRRemittanceExcludeCT {
                get {
                    return ((int)(this["lngPKIRRemittanceExcludeCT"]));
                }
                set {
                    // Assigning a key already held by another row in the table violates the unique
                    // constraint and throws.
                    this["lngPKIRRemittanceExcludeCT"] = value;
                }
            }
            
            public int lngFKCompany {
                get {
                    try {
                        // A DBNull value fails the int cast, and the catch rethrows it as a
                        // StrongTypingException naming the column and table.
                        return ((int)(this["lngFKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCompany\' in table \'tblIRRemittanceExcludeCT\' is DBNull.", e);
                    }
                }
                set {
                    // Because the setter takes an int, it cannot store DBNull; clearing the column
                    // needs this["lngFKCompany"] = DBNull.Value.
                    this["lngFKCompany"] = value;
                }
            }
            
            public int lngFKLUPayFrequency {
                get {
                    try {
                        return ((int)(this["lngFKLUPayFrequency"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKLUPayFrequency\' in table \'tblIRRemittanceExcludeCT\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKLUPayFrequency"] = value;
                }
            }
            
            public int lngFKLUTaxYear {
                get {
                    try {
                        return ((int)(this["lngFKLUTaxYear"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKLUTaxYear\' in table \'tblIRRemittanceExcludeCT\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKLUTaxYear"] = value;
                }
            }
            
            public int lngFKUser {
                get {
                    try {
                        return ((int)(this["lngFKUser"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKUser\' in table \'tblIRRemittanceExcludeCT\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKUser"] = value;
                }
            }
            
            public int lngPKReportIRRemittance {
                get {
                    try {
                        // Behaves like the other int columns: a stored DBNull produces a
                        // StrongTypingException rather than a default of zero.
                        return ((int)(this["lngPKReportIRRemittance"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKReportIRRemittance\' in table \'tblIRRemittanceExcludeCT\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPKReportIRRemittance"] = value;
                }
            }
        }
    }
}
