/*
 * Holds one eight-column table with Int32 Sequence and ObjectType columns, a Boolean ParentDep and
 * five String columns.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class gp_schemaDependants_SelectAllDataSet : RadDataSet
	{
		public gp_schemaDependants_SelectAllDataSet() : base(new RadDataTable("gp_schemaDependants_SelectAll", "DepFor:String,Owner:String,Name:String,Sequence:Int32,ParentDep:Boolean,ObjectName:String,ObjectOwner:String,ObjectType:Int32")) { }
	}
}
