/*
 * One-table result set schemaDependants, with owner and name strings, an Int32 Sequence, a Boolean
 * ParentDep and an Int32 ObjectType.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class schemaDependantsDataSet : RadDataSet
	{
		public schemaDependantsDataSet() : base(new RadDataTable("schemaDependants", "DepFor:String,Owner:String,Name:String,Sequence:Int32,ParentDep:Boolean,ObjectName:String,ObjectOwner:String,ObjectType:Int32")) { }
	}
}
