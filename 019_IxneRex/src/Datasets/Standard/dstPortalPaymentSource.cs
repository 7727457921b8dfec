/*
 * Holds portal payment-source records in a typed DataSet. The nested table builds a six-column
 * schema in its constructor and hands out rows of the nested row class, whose properties read and
 * write those columns by name. NewtblPortalPaymentSourceRow goes through the base NewRow, which
 * calls the NewRowFromBuilder override, so the rows this table builds are the typed row class.
 * Getters unbox the stored object to the column's declared type and turn a failed cast into a
 * StrongTypingException.
 */
namespace IxneRex.Datasets.Standard {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstPortalPaymentSource : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblPortalPaymentSourceDataTable : global::System.Data.TypedTableBase<tblPortalPaymentSourceRow> {
            
            public tblPortalPaymentSourceDataTable() {
                this.TableName = "tblPortalPaymentSource";
                // The type given to each column must match the cast in its row property, because
                // unboxing needs the exact type. lngFKCompany and lngPKPaymentSource are int,
                // while the three other lng columns are long. No column gets a default, so a new
                // row starts with DBNull in all six.
                this.Columns.Add("lngWPKPortalPaymentSource", typeof(long));
                this.Columns.Add("lngFKCompany", typeof(int));
                this.Columns.Add("lngPKPaymentSource", typeof(int));
                this.Columns.Add("lngWFKPortalCompany", typeof(long));
                this.Columns.Add("lngWFKPortalRegistration", typeof(long));
                this.Columns.Add("strPaymentSource", typeof(string));
            }
            
            public int Count {
                get {
                    // Rows.Count also counts rows marked deleted until changes are accepted, so
                    // this can be larger than the number of live records.
                    return this.Rows.Count;
                }
            }
            
            public tblPortalPaymentSourceRow this[int index] {
                get {
                    // Valid indexes run from 0 to Count minus one; any other index throws from the
                    // Rows collection. The cast holds because the rows are built by
                    // NewRowFromBuilder.
                    return ((tblPortalPaymentSourceRow)(this.Rows[index]));
                }
            }
            
            public tblPortalPaymentSourceRow NewtblPortalPaymentSourceRow() {
                // The row returned here is detached. It has the schema but is not in Rows until it
                // is passed to Rows.Add. Reading any property before setting it throws, because
                // every column still holds DBNull.
                return ((tblPortalPaymentSourceRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                // The base table calls this whenever it builds a row, which is what makes NewRow
                // produce the typed class.
                return new tblPortalPaymentSourceRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblPortalPaymentSourceRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblPortalPaymentSourceRow : global::System.Data.DataRow {
            
            /// <summary>
            /// Internal, so code outside the assembly gets rows only from the table.
            /// </summary>
            internal tblPortalPaymentSourceRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public long lngWPKPortalPaymentSource {
                get {
                    try {
                        // On a new row this column is DBNull, so reading it before assigning makes
                        // the cast throw InvalidCastException. The getter rethrows that as
                        // StrongTypingException, with the original as the inner exception.
                        return ((long)(this["lngWPKPortalPaymentSource"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWPKPortalPaymentSource\' in table \'tblPortalPaymentSource\' is DBNull.", e);
                    }
                }
                set {
                    // Writing through the DataRow indexer on an unchanged row that is already in
                    // Rows marks that row Modified.
                    this["lngWPKPortalPaymentSource"] = value;
                }
            }
            
            public int lngFKCompany {
                get {
                    try {
                        return ((int)(this["lngFKCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngFKCompany\' in table \'tblPortalPaymentSource\' is DBNull.", e);
                    }
                }
                set {
                    this["lngFKCompany"] = value;
                }
            }
            
            public int lngPKPaymentSource {
                get {
                    try {
                        return ((int)(this["lngPKPaymentSource"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngPKPaymentSource\' in table \'tblPortalPaymentSource\' is DBNull.", e);
                    }
                }
                set {
                    this["lngPKPaymentSource"] = value;
                }
            }
            
            public long lngWFKPortalCompany {
                get {
                    try {
                        return ((long)(this["lngWFKPortalCompany"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWFKPortalCompany\' in table \'tblPortalPaymentSource\' is DBNull.", e);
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
                        throw new global::System.Data.StrongTypingException("The value for column \'lngWFKPortalRegistration\' in table \'tblPortalPaymentSource\' is DBNull.", e);
                    }
                }
                set {
                    this["lngWFKPortalRegistration"] = value;
                }
            }
            
            public string strPaymentSource {
                get {
                    try {
                        return ((string)(this["strPaymentSource"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strPaymentSource\' in table \'tblPortalPaymentSource\' is DBNull.", e);
                    }
                }
                set {
                    this["strPaymentSource"] = value;
                }
            }
        }
    }
}
