/*
 * Defines an in-memory table of three columns (an integer key, a company reference and a group
 * text) and a row class that exposes them as typed properties. The table creates rows through its
 * NewRowFromBuilder override, so every row it makes is a tblAEGroupRow. That is why the indexer
 * and NewtblAEGroupRow can cast without checks. A new row stays detached until it is passed to
 * Rows.Add.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstAEGroup : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblAEGroupDataTable : global::System.Data.TypedTableBase<tblAEGroupRow> {
            
            public tblAEGroupDataTable() {
                this.TableName = "tblAEGroup";
                global::System.Data.DataColumn columnlngPKAEGroup = this.Columns.Add("lngPKAEGroup", typeof(int));
                columnlngPKAEGroup.AutoIncrement = true;
                // With seed -1 and step -1, the first row made locally gets key -1, the next -2,
                // then -3. Keys created in memory therefore stay negative and apart from any zero
                // or positive keys loaded into the table.
                columnlngPKAEGroup.AutoIncrementSeed = -1;
                columnlngPKAEGroup.AutoIncrementStep = -1;
                columnlngPKAEGroup.AllowDBNull = false;
                // Making the column the primary key also makes it unique, so adding a second row
                // with the same key throws a ConstraintException.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKAEGroup };
                this.Columns.Add("lngFKCompany", typeof(int));
                this.Columns.Add("strAEGroup", typeof(string));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblAEGroupRow this[int index] {
                get {
                    return ((tblAEGroupRow)(this.Rows[index]));
                }
            }
            
            public tblAEGroupRow NewtblAEGroupRow() {
                return ((tblAEGroupRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblAEGroupRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblAEGroupRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblAEGroupRow : global::System.Data.DataRow {
            
            internal tblAEGroupRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKAEGroup {
                get {
                    return ((int)(this["lngPKAEGroup"]));
                }
                set {
                    this["lngPKAEGroup"] = value;
                }
            }
            
            public int lngFKCompany {
                get {
                    try {
                        // Casting DBNull.Value to int throws InvalidCastException. The catch
                        // rethrows it as a StrongTypingException that keeps the cast error as its
                        // inner exception, so call IsNull("lngFKCompany") first when the value may
                        // be unset.
                        return ((int)(this["lngFKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCompany\' in table \'tblAEGroup\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKCompany"] = value;
                }
            }
            
            public string strAEGroup {
                get {
                    try {
                        // An explicit cast to string also throws on DBNull rather than giving
                        // null, so an unset group text fails the same way.
                        return ((string)(this["strAEGroup"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strAEGroup\' in table \'tblAEGroup\' is DBNull.", e);
                    }
                }
                set {
                    this["strAEGroup"] = value;
                }
            }
        }
    }
}
