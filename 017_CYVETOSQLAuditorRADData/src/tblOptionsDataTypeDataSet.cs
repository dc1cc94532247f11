/*
 * Wraps one RadDataTable, tblOptionsDataType; DataLength is Int16, not Int32, and Changeable is
 * Boolean.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class tblOptionsDataTypeDataSet : RadDataSet
	{
		public tblOptionsDataTypeDataSet() : base(new RadDataTable("tblOptionsDataType", "DataTypeID:Int32,Name:String,DataLength:Int16,Changeable:Boolean")) { }
	}
}
