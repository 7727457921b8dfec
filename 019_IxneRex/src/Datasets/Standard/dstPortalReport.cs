/*
 * Defines a typed table that stores one report record per row, with one row class whose properties
 * read and write those records. The table's constructor fixes the columns, and the row properties
 * reach those columns by name. The table overrides the row factory so every row it builds is a
 * tblPortalReportRow, and the typed indexer and NewtblPortalReportRow rely on this when they cast.
 * Every row getter unboxes the column value to the property's type and rethrows a failed cast as
 * StrongTypingException.
 */
namespace IxneRex.Datasets.Standard {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstPortalReport : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblPortalReportDataTable : global::System.Data.TypedTableBase<tblPortalReportRow> {
            
            /// <summary>
            /// Names the table and adds thirteen columns in this order, which sets their ordinal
            /// positions. Columns added through Columns.Add(name, type) allow DBNull and default to
            /// it. A new row therefore holds DBNull in every column until a setter writes it. This
            /// constructor adds no primary key or unique constraint, so nothing here stops two rows
            /// from sharing a lngWPKPortalReport value.
            /// </summary>
            public tblPortalReportDataTable() {
                this.TableName = "tblPortalReport";
                this.Columns.Add("lngWPKPortalReport", typeof(long));
                this.Columns.Add("bytReport", typeof(byte[]));
                this.Columns.Add("lngEndTaxWM", typeof(int));
                this.Columns.Add("lngenmPayFrequency", typeof(int));
                this.Columns.Add("lngenmReportType", typeof(int));
                this.Columns.Add("lngReportID", typeof(int));
                this.Columns.Add("lngStartTaxWM", typeof(int));
                this.Columns.Add("lngWFKPortalCompany", typeof(long));
                this.Columns.Add("lngWFKPortalDepartment", typeof(long));
                this.Columns.Add("lngWFKPortalDivision", typeof(long));
                this.Columns.Add("lngWFKPortalEmployee", typeof(long));
                this.Columns.Add("lngWFKPortalLocation", typeof(long));
                this.Columns.Add("lngWFKPortalRegistration", typeof(long));
            }
            
            /// <summary>
            /// Reads the count from the underlying row collection, so it counts only rows added to
            /// the table and not rows created but left detached.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Casts the base row at the given position to the typed row. The cast holds because
            /// NewRowFromBuilder builds every row. An index outside 0 to Count - 1 fails inside the
            /// row collection before the cast runs.
            /// </summary>
            public tblPortalReportRow this[int index] {
                get {
                    return ((tblPortalReportRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// NewRow calls the NewRowFromBuilder override, so the result is always a
            /// tblPortalReportRow and the cast cannot fail. The row takes this table's columns but
            /// stays detached. It does not appear in Count or the indexer until it is passed to
            /// Rows.Add.
            /// </summary>
            public tblPortalReportRow NewtblPortalReportRow() {
                return ((tblPortalReportRow)(this.NewRow()));
            }
            
            /// <summary>
            /// DataTable calls this whenever it needs a row object, including for rows it loads or
            /// merges. Returning any other type here would break the casts in the indexer and in
            /// NewtblPortalReportRow.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblPortalReportRow(builder);
            }
            
            /// <summary>
            /// Reports the row type to the DataTable machinery so that it matches the object
            /// NewRowFromBuilder creates.
            /// </summary>
            protected override global::System.Type GetRowType() {
                return typeof(tblPortalReportRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblPortalReportRow : global::System.Data.DataRow {
            
            /// <summary>
            /// Internal, so code outside the assembly gets rows only through the table's factory,
            /// which supplies the builder that ties the row to its table.
            /// </summary>
            internal tblPortalReportRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// Unboxes the long key column. With values set and the row created, reading this
            /// before any write finds DBNull and surfaces as StrongTypingException.
            /// </summary>
            public long lngWPKPortalReport {
                get {
                    try {
                        return ((long)(this["lngWPKPortalReport"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        // Wraps the InvalidCastException so the caller sees which column and table
                        // failed, with the original cast error kept as the inner exception.
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWPKPortalReport\' in table \'tblPortalReport\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWPKPortalReport"] = value;
                }
            }
            
            /// <summary>
            /// Holds the report content as a byte array. The getter returns whatever array object
            /// the row holds, and an unset column gives StrongTypingException rather than null.
            /// </summary>
            public byte[] bytReport {
                get {
                    try {
                        return ((byte[])(this["bytReport"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'bytReport\' in table \'tblPortalReport\' is DBNull.", e);
                    }
                }
                set {
                    this["bytReport"] = value;
                }
            }
            
            /// <summary>
            /// The property type must match the int column added in the constructor, because
            /// unboxing needs the exact type. If the column were changed to long, the (int) cast
            /// would throw and report the DBNull message even with a value present.
            /// </summary>
            public int lngEndTaxWM {
                get {
                    try {
                        return ((int)(this["lngEndTaxWM"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngEndTaxWM\' in table \'tblPortalReport\' is DBNull.", e);
                    }
                }
                // Writes through the row indexer, which checks the value against the column's
                // type. On a row already in the table and unchanged, a write can move its RowState
                // to Modified.
                set {
                    this["lngEndTaxWM"] = value;
                }
            }
            
            public int lngenmPayFrequency {
                get {
                    try {
                        return ((int)(this["lngenmPayFrequency"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngenmPayFrequency\' in table \'tblPortalReport\' is DBNull.", e);
                    }
                }
                set {
                    this["lngenmPayFrequency"] = value;
                }
            }
            
            public int lngenmReportType {
                get {
                    try {
                        return ((int)(this["lngenmReportType"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngenmReportType\' in table \'tblPortalReport\' is DBNull.", e);
                    }
                }
                set {
                    this["lngenmReportType"] = value;
                }
            }
            
            /// <summary>
            /// Worked case: a new row whose lngReportID was never set holds DBNull.Value, so the
            /// (int) cast throws InvalidCastException, and the catch below turns it into
            /// StrongTypingException.
            /// </summary>
            public int lngReportID {
                get {
                    try {
                        return ((int)(this["lngReportID"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngReportID\' in table \'tblPortalReport\' is DBNull.", e);
                    }
                }
                set {
                    this["lngReportID"] = value;
                }
            }
            
            public int lngStartTaxWM {
                get {
                    try {
                        return ((int)(this["lngStartTaxWM"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngStartTaxWM\' in table \'tblPortalReport\' is DBNull.", e);
                    }
                }
                set {
                    this["lngStartTaxWM"] = value;
                }
            }
            
            /// <summary>
            /// Unboxes the long column that the constructor added for this value. The getter
            /// follows the same DBNull rule as the other typed properties.
            /// </summary>
            public long lngWFKPortalCompany {
                get {
                    try {
                        return ((long)(this["lngWFKPortalCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWFKPortalCompany\' in table \'tblPortalReport\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWFKPortalCompany"] = value;
                }
            }
            
            public long lngWFKPortalDepartment {
                get {
                    try {
                        return ((long)(this["lngWFKPortalDepartment"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWFKPortalDepartment\' in table \'tblPortalReport\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWFKPortalDepartment"] = value;
                }
            }
            
            public long lngWFKPortalDivision {
                get {
                    try {
                        return ((long)(this["lngWFKPortalDivision"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWFKPortalDivision\' in table \'tblPortalReport\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWFKPortalDivision"] = value;
                }
            }
            
            public long lngWFKPortalEmployee {
                get {
                    try {
                        return ((long)(this["lngWFKPortalEmployee"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWFKPortalEmployee\' in table \'tblPortalReport\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWFKPortalEmployee"] = value;
                }
            }
            
            public long lngWFKPortalLocation {
                get {
                    try {
                        return ((long)(this["lngWFKPortalLocation"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWFKPortalLocation\' in table \'tblPortalReport\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWFKPortalLocation"] = value;
                }
            }
            
            /// <summary>
            /// Like the other long columns, this one defaults to DBNull, so callers must set it
            /// before reading it or catch StrongTypingException.
            /// </summary>
            public long lngWFKPortalRegistration {
                get {
                    try {
                        return ((long)(this["lngWFKPortalRegistration"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWFKPortalRegistration\' in table \'tblPortalReport\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWFKPortalRegistration"] = value;
                }
            }
        }
    }
}
