/*
 * Defines a typed table of five columns (three long, one int, one string) and a row class whose
 * properties read and write those columns by name. Callers get rows from
 * NewtblPortalDepartmentRow, which runs through the base NewRow into the NewRowFromBuilder
 * override, so every row the table builds is a tblPortalDepartmentRow. Row getters unbox the
 * stored object to the property's type. A failed cast, such as reading a column that still holds
 * DBNull, becomes a StrongTypingException.
 */
namespace IxneRex.Datasets.Standard {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstPortalDepartment : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblPortalDepartmentDataTable : global::System.Data.TypedTableBase<tblPortalDepartmentRow> {
            
            public tblPortalDepartmentDataTable() {
                // The name is set before the columns are added. Columns take ordinals in the order
                // added, so lngWPKPortalDepartment is ItemArray[0] and strDepartmentName is
                // ItemArray[4].
                this.TableName = "tblPortalDepartment";
                this.Columns.Add("lngWPKPortalDepartment", typeof(long));
                this.Columns.Add("lngWFKPortalCompany", typeof(long));
                this.Columns.Add("lngWFKPortalRegistration", typeof(long));
                // This column is int while the three before it are long. The lngPKPortalDepartment
                // property casts to int to match, and changing only one of the two types makes
                // every read of it throw.
                this.Columns.Add("lngPKPortalDepartment", typeof(int));
                this.Columns.Add("strDepartmentName", typeof(string));
            }
            
            public int Count {
                get {
                    // Counts every row in Rows, including rows marked Deleted, which stay in the
                    // collection until AcceptChanges. A row made by NewtblPortalDepartmentRow is
                    // not counted until it is added to Rows.
                    return this.Rows.Count;
                }
            }
            
            public tblPortalDepartmentRow this[int index] {
                get {
                    // Rows[index] throws IndexOutOfRangeException for an index below 0 or at or
                    // above Count. The cast holds because NewRowFromBuilder builds only this row
                    // type.
                    return ((tblPortalDepartmentRow)(this.Rows[index]));
                }
            }
            
            public tblPortalDepartmentRow NewtblPortalDepartmentRow() {
                // The new row is detached and holds DBNull in all five columns, because no column
                // sets a default. Set values before reading them, then call Rows.Add to put the
                // row in the table.
                return ((tblPortalDepartmentRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                // Called by the base NewRow; this override is what makes the casts in the factory
                // method and the indexer succeed.
                return new tblPortalDepartmentRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblPortalDepartmentRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblPortalDepartmentRow : global::System.Data.DataRow {
            
            internal tblPortalDepartmentRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public long lngWPKPortalDepartment {
                get {
                    try {
                        // The indexer returns a boxed object. Unboxing it as long throws
                        // InvalidCastException when the cell holds DBNull, and the catch rethrows
                        // that with the column and table named.
                        return ((long)(this["lngWPKPortalDepartment"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWPKPortalDepartment\' in table \'tblPortalDepartment\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWPKPortalDepartment"] = value;
                }
            }
            
            public long lngWFKPortalCompany {
                get {
                    try {
                        return ((long)(this["lngWFKPortalCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWFKPortalCompany\' in table \'tblPortalDepartment\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWFKPortalCompany"] = value;
                }
            }
            
            public long lngWFKPortalRegistration {
                get {
                    try {
                        return ((long)(this["lngWFKPortalRegistration"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWFKPortalRegistration\' in table \'tblPortalDepartment\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWFKPortalRegistration"] = value;
                }
            }
            
            public int lngPKPortalDepartment {
                get {
                    try {
                        return ((int)(this["lngPKPortalDepartment"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKPortalDepartment\' in table \'tblPortalDepartment\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPKPortalDepartment"] = value;
                }
            }
            
            public string strDepartmentName {
                get {
                    try {
                        // Casting DBNull to string also throws InvalidCastException, so an unset
                        // name raises StrongTypingException instead of returning null.
                        return ((string)(this["strDepartmentName"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strDepartmentName\' in table \'tblPortalDepartment\' is DBNull.", e);
                    }
                }
                set {
                    this["strDepartmentName"] = value;
                }
            }
        }
    }
}
