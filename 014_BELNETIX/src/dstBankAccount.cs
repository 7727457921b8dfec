/*
 * Holds bank accounts in memory, each row with a negative key generated by the table, an int key
 * into a bank lookup and an account name. The table constructor builds the columns, and its
 * overrides make the table create tblBankAccountRow objects, which the indexer and
 * NewtblBankAccountRow cast to. Row properties read columns by name and cast them. A name or bank
 * key holding DBNull makes its getter throw StrongTypingException.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstBankAccount : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblBankAccountDataTable : global::System.Data.TypedTableBase<tblBankAccountRow> {
            
            public tblBankAccountDataTable() {
                this.TableName = "tblBankAccount";
                global::System.Data.DataColumn columnlngPKBankAccount = this.Columns.Add("lngPKBankAccount", typeof(int));
                columnlngPKBankAccount.AutoIncrement = true;
                columnlngPKBankAccount.AutoIncrementSeed = -1;
                // Keys count down by one from -1 for each new row, so three new rows get -1, -2
                // and -3 and stay clear of positive keys.
                columnlngPKBankAccount.AutoIncrementStep = -1;
                columnlngPKBankAccount.AllowDBNull = false;
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKBankAccount };
                this.Columns.Add("lngFKLUBank", typeof(int));
                // No MaxLength is set, so it stays at -1 and a name of any length is accepted. No
                // value is required either, so a new row holds DBNull here.
                this.Columns.Add("strBankAccountName", typeof(string));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblBankAccountRow this[int index] {
                get {
                    // A position outside 0 to Count - 1 makes Rows throw IndexOutOfRangeException
                    // before the cast runs.
                    return ((tblBankAccountRow)(this.Rows[index]));
                }
            }
            
            public tblBankAccountRow NewtblBankAccountRow() {
                return ((tblBankAccountRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                // This gives the table its typed rows, and the casts in the indexer and in
                // NewtblBankAccountRow depend on it.
                return new tblBankAccountRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblBankAccountRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblBankAccountRow : global::System.Data.DataRow {
            
            internal tblBankAccountRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKBankAccount {
                get {
                    // The key column rejects DBNull, so this cast needs no guard.
                    return ((int)(this["lngPKBankAccount"]));
                }
                set {
                    this["lngPKBankAccount"] = value;
                }
            }
            
            public int lngFKLUBank {
                get {
                    try {
                        return ((int)(this["lngFKLUBank"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKLUBank\' in table \'tblBankAccount\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKLUBank"] = value;
                }
            }
            
            public string strBankAccountName {
                get {
                    try {
                        // The string cast fails on DBNull, so an unset name throws instead of
                        // coming back as null. An empty string is a stored value and is returned
                        // as it is.
                        return ((string)(this["strBankAccountName"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strBankAccountName\' in table \'tblBankAccount\' is DBNull.", e);
                    }
                }
                set {
                    this["strBankAccountName"] = value;
                }
            }
        }
    }
}
