/*
 * Defines an in-memory table of rows, nested in a typed DataSet, with a locally generated negative
 * integer key and two optional integer columns. The table constructor builds the schema. Rows are
 * made through NewRow, which calls back into NewRowFromBuilder to create the typed row. The row
 * properties read and write columns by name and turn a missing value into a StrongTypingException.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstP38A : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblP38ADataTable : global::System.Data.TypedTableBase<tblP38ARow> {
            
            public tblP38ADataTable() {
                this.TableName = "tblP38A";
                // The key counts down from -1 by -1, so rows created in turn get -1, -2, -3 and so
                // on. The key may not hold DBNull, and as the primary key it must be unique, so
                // adding a row whose key is already present fails.
                global::System.Data.DataColumn columnlngPKP38A = this.Columns.Add("lngPKP38A", typeof(int));
                columnlngPKP38A.AutoIncrement = true;
                columnlngPKP38A.AutoIncrementSeed = -1;
                columnlngPKP38A.AutoIncrementStep = -1;
                columnlngPKP38A.AllowDBNull = false;
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKP38A };
                // These two columns keep the default of allowing DBNull, which is why their row
                // getters catch the failed cast.
                this.Columns.Add("lngFKCompany", typeof(int));
                this.Columns.Add("lngFKP38ACorrelationID", typeof(int));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblP38ARow this[int index] {
                get {
                    return ((tblP38ARow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// NewRow builds the row through NewRowFromBuilder below, so this cast holds. The row
            /// stays detached until it is added to Rows.
            /// </summary>
            public tblP38ARow NewtblP38ARow() {
                return ((tblP38ARow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblP38ARow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblP38ARow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblP38ARow : global::System.Data.DataRow {
            
            internal tblP38ARow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// There is no try here because the key column rejects DBNull, so the cast is expected
            /// to succeed.
            /// </summary>
            public int lngPKP38A {
                get {
                    return ((int)(this["lngPKP38A"]));
                }
                set {
                    this["lngPKP38A"] = value;
                }
            }
            
            public int lngFKCompany {
                get {
                    // Casting DBNull.Value to int throws InvalidCastException. It is rethrown as
                    // StrongTypingException naming the column and table, with the original as the
                    // inner exception.
                    try {
                        return ((int)(this["lngFKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCompany\' in table \'tblP38A\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKCompany"] = value;
                }
            }
            
            public int lngFKP38ACorrelationID {
                get {
                    try {
                        return ((int)(this["lngFKP38ACorrelationID"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKP38ACorrelationID\' in table \'tblP38A\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKP38ACorrelationID"] = value;
                }
            }
        }
    }
}
