/*
 * Holds the typed table and row classes for activity-group records: an auto-numbered int key and a
 * group name. The constructor defines the two columns, NewRowFromBuilder makes the table's rows
 * tblLUActivityGroupRow objects, and the properties access the columns by name.
 */
namespace QUAVOLIX.Datasets.Standard {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstLUActivityGroup : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblLUActivityGroupDataTable : global::System.Data.TypedTableBase<tblLUActivityGroupRow> {
            
            public tblLUActivityGroupDataTable() {
                this.TableName = "tblLUActivityGroup";
                global::System.Data.DataColumn columnlngPKLUActivityGroup = this.Columns.Add("lngPKLUActivityGroup", typeof(int));
                columnlngPKLUActivityGroup.AutoIncrement = true;
                columnlngPKLUActivityGroup.AutoIncrementSeed = -1;
                // Seed -1 and step -1 give new rows the keys -1, -2, -3 in creation order.
                columnlngPKLUActivityGroup.AutoIncrementStep = -1;
                columnlngPKLUActivityGroup.AllowDBNull = false;
                // The primary key rejects a repeated key with ConstraintException.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKLUActivityGroup };
                // The name column allows DBNull and has no uniqueness rule, so two groups may
                // share a name.
                this.Columns.Add("strActivityGroupName", typeof(string));
            }
            
            /// <summary>
            /// The count covers rows marked Deleted until AcceptChanges.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblLUActivityGroupRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblLUActivityGroupRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblLUActivityGroupRow : global::System.Data.DataRow {
            
            internal tblLUActivityGroupRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// The key column cannot be DBNull, so a bare cast is used.
            /// </summary>
            public int lngPKLUActivityGroup {
                get {
                    return ((int)(this["lngPKLUActivityGroup"]));
                }
                set {
                    this["lngPKLUActivityGroup"] = value;
                }
            }
            
            /// <summary>
            /// Reading a DBNull name throws StrongTypingException, wrapping the
            /// InvalidCastException from the cast.
            /// </summary>
            public string strActivityGroupName {
                get {
                    try {
                        return ((string)(this["strActivityGroupName"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strActivityGroupName\' in table \'tblLUActivityGroup\' is DBNull.", e);
                    }
                }
                set {
                    this["strActivityGroupName"] = value;
                }
            }
        }
    }
}
