/*
 * Stores tax-year rows in memory, each made of a generated int key and a strTaxYear string,
 * through typed members. The table constructor sets up the columns and the primary key.
 * NewtblLUTaxYearRow asks the base NewRow for a row, and the base builds it through the
 * NewRowFromBuilder override, so the cast back to tblLUTaxYearRow holds. Count and the indexer
 * cover only rows added to Rows.
 */
namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstLUTaxYear : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblLUTaxYearDataTable : global::System.Data.TypedTableBase<tblLUTaxYearRow> {
            
            public tblLUTaxYearDataTable() {
                this.TableName = "tblLUTaxYear";
                // New keys run downward from -1 (the first row gets -1, the second -2), so
                // generated keys never reach zero or positive values. As the primary key, the
                // column also rejects DBNull and duplicate values.
                global::System.Data.DataColumn columnlngPKLUTaxYear = this.Columns.Add("lngPKLUTaxYear", typeof(int));
                columnlngPKLUTaxYear.AutoIncrement = true;
                columnlngPKLUTaxYear.AutoIncrementSeed = -1;
                columnlngPKLUTaxYear.AutoIncrementStep = -1;
                columnlngPKLUTaxYear.AllowDBNull = false;
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKLUTaxYear };
                // Not part of the key; this column allows DBNull and repeated values.
                this.Columns.Add("strTaxYear", typeof(string));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            /// <summary>
            /// Wraps Rows[index] in a cast; the cast cannot fail because the row type is fixed by
            /// NewRowFromBuilder and GetRowType.
            /// </summary>
            public tblLUTaxYearRow this[int index] {
                get {
                    return ((tblLUTaxYearRow)(this.Rows[index]));
                }
            }
            
            /// <summary>
            /// The row is built with the table's columns but stays outside Rows until it is added.
            /// </summary>
            public tblLUTaxYearRow NewtblLUTaxYearRow() {
                return ((tblLUTaxYearRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblLUTaxYearRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblLUTaxYearRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblLUTaxYearRow : global::System.Data.DataRow {
            
            internal tblLUTaxYearRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKLUTaxYear {
                get {
                    // Read without a DBNull guard because the key column disallows null.
                    return ((int)(this["lngPKLUTaxYear"]));
                }
                set {
                    // If this row belongs to the table, setting a key already used by another row
                    // throws a constraint error.
                    this["lngPKLUTaxYear"] = value;
                }
            }
            
            public string strTaxYear {
                get {
                    try {
                        // An unset strTaxYear holds DBNull; the failed cast is turned into
                        // StrongTypingException naming the column and table.
                        return ((string)(this["strTaxYear"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strTaxYear\' in table \'tblLUTaxYear\' is DBNull.", e);
                    }
                }
                set {
                    this["strTaxYear"] = value;
                }
            }
        }
    }
}
