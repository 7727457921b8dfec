/*
 * Keeps tblRegistration rows in memory: an int primary key counting down from -1 and a string
 * column strRegistrationName that may be DBNull. The constructor builds both columns.
 * NewtblRegistrationRow yields detached typed rows built through NewRowFromBuilder, and the
 * indexer and properties read stored rows by casting.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstRegistration : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblRegistrationDataTable : global::System.Data.TypedTableBase<tblRegistrationRow> {
            
            public tblRegistrationDataTable() {
                this.TableName = "tblRegistration";
                global::System.Data.DataColumn columnlngPKRegistration = this.Columns.Add("lngPKRegistration", typeof(int));
                columnlngPKRegistration.AutoIncrement = true;
                // Successive new rows receive keys -1, -2, -3, so keys created here are negative
                // and distinct unless one is set by hand.
                columnlngPKRegistration.AutoIncrementSeed = -1;
                columnlngPKRegistration.AutoIncrementStep = -1;
                columnlngPKRegistration.AllowDBNull = false;
                // With the key set as primary key, the table throws ConstraintException if two
                // rows would share a lngPKRegistration value.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKRegistration };
                // strRegistrationName allows DBNull and starts empty in each new row.
                this.Columns.Add("strRegistrationName", typeof(string));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblRegistrationRow this[int index] {
                get {
                    return ((tblRegistrationRow)(this.Rows[index]));
                }
            }
            
            public tblRegistrationRow NewtblRegistrationRow() {
                // Returns a row that is not yet in the table. Pass it to Rows.Add after filling
                // strRegistrationName.
                return ((tblRegistrationRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblRegistrationRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblRegistrationRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblRegistrationRow : global::System.Data.DataRow {
            
            internal tblRegistrationRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKRegistration {
                get {
                    // No DBNull handling is needed, because the key column rejects null and every
                    // row held by the table carries an int key.
                    return ((int)(this["lngPKRegistration"]));
                }
                set {
                    this["lngPKRegistration"] = value;
                }
            }
            
            public string strRegistrationName {
                get {
                    try {
                        return ((string)(this["strRegistrationName"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        // A DBNull name fails the string cast and is reported as
                        // StrongTypingException, with the InvalidCastException as inner exception.
                        // Check IsNull("strRegistrationName") before reading when the name may be
                        // unset.
                        throw new global::System.Data.StrongTypingException("The value for column \'strRegistrationName\' in table \'tblRegistration\' is DBNull.", e);
                    }
                }
                set {
                    this["strRegistrationName"] = value;
                }
            }
        }
    }
}
