/*
 * Wraps one RadDataTable, viewschemaDatabases; DatabaseCurrent is Boolean, TimesProcessed and
 * SecondsAverage are Int32, LastProcessedDate is DateTime, the rest String.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class viewschemaDatabasesDataSet : RadDataSet
	{
		public viewschemaDatabasesDataSet() : base(new RadDataTable("viewschemaDatabases", "DatabaseServer:String,DatabaseName:String,DatabaseCurrent:Boolean,Version:String,Collation:String,TimesProcessed:Int32,SecondsAverage:Int32,LastProcessedDate:DateTime")) { }
	}
}
