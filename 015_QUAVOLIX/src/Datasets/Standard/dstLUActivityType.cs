/*
 * Holds the typed table and row classes for activity-type records: an auto-numbered key, a name, a
 * signed int position and an int reschedule code. The constructor builds the schema, and
 * NewRowFromBuilder makes the table create tblLUActivityTypeRow objects. Each property reads or
 * writes its column by name, and only the key column is non-null; reading DBNull from the others
 * throws StrongTypingException.
 */
namespace QUAVOLIX.Datasets.Standard {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstLUActivityType : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblLUActivityTypeDataTable : global::System.Data.TypedTableBase<tblLUActivityTypeRow> {
            
            /// <summary>
            /// Each name added here must match the string used by the matching row property, or
            /// that property throws ArgumentException on access.
            /// </summary>
            public tblLUActivityTypeDataTable() {
                this.TableName = "tblLUActivityType";
                global::System.Data.DataColumn columnlngPKLUActivityType = this.Columns.Add("lngPKLUActivityType", typeof(int));
                columnlngPKLUActivityType.AutoIncrement = true;
                columnlngPKLUActivityType.AutoIncrementSeed = -1;
                columnlngPKLUActivityType.AutoIncrementStep = -1;
                // The key column is non-null and numbered -1, -2, -3 for rows the table creates.
                columnlngPKLUActivityType.AllowDBNull = false;
                // Because the key column is the primary key, duplicates throw ConstraintException.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKLUActivityType };
                // A signed int column with no range set on it, so negative, zero and positive
                // values are all accepted.
                this.Columns.Add("lngPositionRelativeToPayslipDate", typeof(int));
                // A plain int code with no check limiting it to particular values.
                this.Columns.Add("lngenmRescheduleAction", typeof(int));
                this.Columns.Add("strActivityTypeName", typeof(string));
            }
            
            /// <summary>
            /// Returns Rows.Count, so rows pending deletion are still included.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblLUActivityTypeRow(builder);
            }
            
            /// <summary>
            /// Lets DataTable create arrays typed to tblLUActivityTypeRow, such as Select results.
            /// </summary>
            protected override global::System.Type GetRowType() {
                return typeof(tblLUActivityTypeRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblLUActivityTypeRow : global::System.Data.DataRow {
            
            internal tblLUActivityTypeRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// A direct cast, safe from DBNull only because the column is non-null and auto-filled.
            /// </summary>
            public int lngPKLUActivityType {
                get {
                    return ((int)(this["lngPKLUActivityType"]));
                }
                set {
                    this["lngPKLUActivityType"] = value;
                }
            }
            
            /// <summary>
            /// A DBNull position throws StrongTypingException. The int setter cannot write DBNull,
            /// so a stored position cannot be cleared through it.
            /// </summary>
            public int lngPositionRelativeToPayslipDate {
                get {
                    try {
                        return ((int)(this["lngPositionRelativeToPayslipDate"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPositionRelativeToPayslipDate\' in table \'tblLUActivityType\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPositionRelativeToPayslipDate"] = value;
                }
            }
            
            /// <summary>
            /// The same DBNull-to-StrongTypingException handling as the position property. The
            /// setter takes any int.
            /// </summary>
            public int lngenmRescheduleAction {
                get {
                    try {
                        return ((int)(this["lngenmRescheduleAction"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngenmRescheduleAction\' in table \'tblLUActivityType\' is DBNull.", e);
                    }
                }
                set {
                    this["lngenmRescheduleAction"] = value;
                }
            }
            
            /// <summary>
            /// Reading a DBNull name fails the string cast and is rethrown as
            /// StrongTypingException, with the original as the inner exception.
            /// </summary>
            public string strActivityTypeName {
                get {
                    try {
                        return ((string)(this["strActivityTypeName"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strActivityTypeName\' in table \'tblLUActivityType\' is DBNull.", e);
                    }
                }
                set {
                    this["strActivityTypeName"] = value;
                }
            }
        }
    }
}
