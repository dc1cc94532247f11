/*
 * Holds one four-column table in which DataLength is Int16, unlike the Int32 lengths in the other
 * data sets.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class gp_tblOptionsDataType_SelectAllDataSet : RadDataSet
	{
		public gp_tblOptionsDataType_SelectAllDataSet() : base(new RadDataTable("gp_tblOptionsDataType_SelectAll", "DataTypeID:Int32,Name:String,DataLength:Int16,Changeable:Boolean")) { }
	}
}
