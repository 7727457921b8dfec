/*
 * Defines an in-memory configuration table, together with a typed row class that reads and writes
 * its columns by name. Each row has a key the table generates itself, three nullable integer
 * columns and a nullable version string. The constructor lays out the schema, and the builder
 * override makes every row a tblConfigurationRow; the indexer and the factory method rely on that
 * to hand rows out already cast. Each nullable property throws StrongTypingException when it is
 * read while its column holds DBNull.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstConfiguration : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblConfigurationDataTable : global::System.Data.TypedTableBase<tblConfigurationRow> {
            
            public tblConfigurationDataTable() {
                this.TableName = "tblConfiguration";
                global::System.Data.DataColumn columnlngPKConfiguration = this.Columns.Add("lngPKConfiguration", typeof(int));
                // Because both the seed and the step are -1, keys are handed out as -1, -2, -3 as
                // rows are created.
                columnlngPKConfiguration.AutoIncrement = true;
                columnlngPKConfiguration.AutoIncrementSeed = -1;
                columnlngPKConfiguration.AutoIncrementStep = -1;
                columnlngPKConfiguration.AllowDBNull = false;
                // Assigning PrimaryKey enforces uniqueness on this column, so a row with a
                // duplicate key throws ConstraintException when it is added.
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKConfiguration };
                this.Columns.Add("lngFKUserOfSubmitter", typeof(int));
                this.Columns.Add("lngFKVariant", typeof(int));
                this.Columns.Add("lngEnumFeatureSet", typeof(int));
                // No length limit is set on this string column, so MaxLength stays at -1 and
                // values of any length are accepted.
                this.Columns.Add("strVersion", typeof(string));
            }
            
            /// <summary>
            /// Includes rows that are pending deletion, because it reads Rows.Count directly.
            /// </summary>
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblConfigurationRow this[int index] {
                get {
                    return ((tblConfigurationRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The returned row is detached: it already has its generated key, but it is not in
            /// Rows until Rows.Add is called with it.
            /// </summary>
            public tblConfigurationRow NewtblConfigurationRow() {
                return ((tblConfigurationRow)(this.NewRow()));
            }
            
            /// <summary>
            /// Every row the base table makes goes through this method, which keeps the casts
            /// elsewhere in the class valid.
            /// </summary>
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblConfigurationRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblConfigurationRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblConfigurationRow : global::System.Data.DataRow {
            
            /// <summary>
            /// Only the table's row builder creates rows, by way of NewRowFromBuilder.
            /// </summary>
            internal tblConfigurationRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            /// <summary>
            /// No try/catch is needed here, because the key column cannot hold DBNull.
            /// </summary>
            public int lngPKConfiguration {
                get {
                    return ((int)(this["lngPKConfiguration"]));
                }
                set {
                    this["lngPKConfiguration"] = value;
                }
            }
            
            public int lngFKUserOfSubmitter {
                get {
                    try {
                        // A DBNull value fails the unboxing cast, and the catch turns that failure
                        // into StrongTypingException naming the column.
                        return ((int)(this["lngFKUserOfSubmitter"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKUserOfSubmitter\' in table \'tblConfiguration\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKUserOfSubmitter"] = value;
                }
            }
            
            public int lngFKVariant {
                get {
                    try {
                        return ((int)(this["lngFKVariant"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKVariant\' in table \'tblConfiguration\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKVariant"] = value;
                }
            }
            
            /// <summary>
            /// Holds the stored integer only; nothing in this class checks that the value maps to a
            /// defined setting.
            /// </summary>
            public int lngEnumFeatureSet {
                get {
                    try {
                        return ((int)(this["lngEnumFeatureSet"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngEnumFeatureSet\' in table \'tblConfiguration\' is DBNull.", e);
                    }
                }
                set {
                    this["lngEnumFeatureSet"] = value;
                }
            }
            
            public string strVersion {
                get {
                    try {
                        // Casting DBNull to string also throws InvalidCastException, so an unset
                        // version reads as an exception rather than as null.
                        return ((string)(this["strVersion"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strVersion\' in table \'tblConfiguration\' is DBNull.", e);
                    }
                }
                // On an Unchanged row in a table, setting this marks the row Modified and keeps
                // the old value as the Original version until AcceptChanges is called.
                set {
                    this["strVersion"] = value;
                }
            }
        }
    }
}
