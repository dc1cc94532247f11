/*
 * Holds one eight-column table: Int32 ColumnID and DataLength, Boolean AllowNulls and WithCheck,
 * and four String columns.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class gp_tblOptionStandardColumns_SelectAllDataSet : RadDataSet
	{
		public gp_tblOptionStandardColumns_SelectAllDataSet() : base(new RadDataTable("gp_tblOptionStandardColumns_SelectAll", "ColumnID:Int32,ColumnName:String,Datatype:String,DefaultValue:String,AllowNulls:Boolean,Description:String,WithCheck:Boolean,DataLength:Int32")) { }
	}
}
