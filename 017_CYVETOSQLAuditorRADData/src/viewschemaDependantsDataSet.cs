/*
 * Wraps one RadDataTable, viewschemaDependants; Sequence and ObjectType are Int32, ParentDep is
 * Boolean, the rest String.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class viewschemaDependantsDataSet : RadDataSet
	{
		public viewschemaDependantsDataSet() : base(new RadDataTable("viewschemaDependants", "DepFor:String,Owner:String,Name:String,Sequence:Int32,ParentDep:Boolean,ObjectName:String,ObjectOwner:String,ObjectType:Int32")) { }
	}
}
