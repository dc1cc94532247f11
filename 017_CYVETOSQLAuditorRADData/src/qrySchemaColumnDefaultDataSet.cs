/*
 * One-table result set qrySchemaColumnDefault, with table and column names beside default Name,
 * Owner, CreateDate, Text and SQLScript.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class qrySchemaColumnDefaultDataSet : RadDataSet
	{
		public qrySchemaColumnDefaultDataSet() : base(new RadDataTable("qrySchemaColumnDefault", "TableName:String,ColumnName:String,Name:String,Owner:String,CreateDate:DateTime,Text:String,SQLScript:String")) { }
	}
}
