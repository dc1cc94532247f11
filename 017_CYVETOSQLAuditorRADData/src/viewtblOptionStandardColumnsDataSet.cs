/*
 * Same eight columns as tblOptionStandardColumnsDataSet, but in a plain RadDataTable with no typed
 * rows or helper methods.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class viewtblOptionStandardColumnsDataSet : RadDataSet
	{
		public viewtblOptionStandardColumnsDataSet() : base(new RadDataTable("viewtblOptionStandardColumns", "ColumnID:Int32,ColumnName:String,Datatype:String,DefaultValue:String,AllowNulls:Boolean,Description:String,WithCheck:Boolean,DataLength:Int32")) { }
	}
}
