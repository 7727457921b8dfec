namespace BELNETIX {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstBeneficiaryType : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblBeneficiaryTypeDataTable : global::System.Data.TypedTableBase<tblBeneficiaryTypeRow> {
            
            public tblBeneficiaryTypeDataTable() {
                this.TableName = "tblBeneficiaryType";
                global::System.Data.DataColumn columnlngPKBeneficiaryType = this.Columns.Add("lngPKBeneficiaryType", typeof(int));
                columnlngPKBeneficiaryType.AutoIncrement = true;
                columnlngPKBeneficiaryType.AutoIncrementSeed = -1;
                columnlngPKBeneficiaryType.AutoIncrementStep = -1;
                columnlngPKBeneficiaryType.AllowDBNull = false;
                this.PrimaryKey = new global::System.Data.DataColumn[] { columnlngPKBeneficiaryType };
                this.Columns.Add("strBeneficiaryType", typeof(string));
            }
            
            public int Count {
                get {
                    return this.Rows.Count;
                }
            }
            
            public tblBeneficiaryTypeRow this[int index] {
                get {
                    return ((tblBeneficiaryTypeRow)(this.Rows[index]));
                }
            }
            
            public tblBeneficiaryTypeRow NewtblBeneficiaryTypeRow() {
                return ((tblBeneficiaryTypeRow)(this.NewRow()));
            }
            
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new tblBeneficiaryTypeRow(builder);
            }
            
            protected override global::System.Type GetRowType() {
                return typeof(tblBeneficiaryTypeRow);
            }
        }
        
        /// <summary>
        ///Represents strongly named DataRow class.
        ///</summary>
        public partial class tblBeneficiaryTypeRow : global::System.Data.DataRow {
            
            internal tblBeneficiaryTypeRow(global::System.Data.DataRowBuilder rb) : 
                    base(rb) {
            }
            
            public int lngPKBeneficiaryType {
                get {
                    return ((int)(this["lngPKBeneficiaryType"]));
                }
                set {
                    this["lngPKBeneficiaryType"] = value;
                }
            }
            
            public string strBeneficiaryType {
                get {
                    try {
                        return ((string)(this["strBeneficiaryType"]));
                    }
                    catch (global::System.InvalidCastException e) {
                        throw new global::System.Data.StrongTypingException("The value for column \'strBeneficiaryType\' in table \'tblBeneficiaryType\' is DBNull.", e);
                    }
                }
                set {
                    this["strBeneficiaryType"] = value;
                }
            }
        }
    }
}
