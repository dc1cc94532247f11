/*
 * Wraps one RadDataTable, viewschemaServer; EngineEdition, NumLicenses and ProcessID are Int32,
 * the five Is flags are Boolean, and the rest, including ProductVersion, are String.
 */
using System.Data;

namespace CYVETO.SQLAuditor.RAD.Data
{
	public class viewschemaServerDataSet : RadDataSet
	{
		public viewschemaServerDataSet() : base(new RadDataTable("viewschemaServer", "ServerName:String,Edition:String,EngineEdition:Int32,ProductLevel:String,ProductVersion:String,MachineName:String,InstanceName:String,Collation:String,IsClustered:Boolean,IsFullTextInstalled:Boolean,IsIntegratedSecurityOnly:Boolean,IsSingleUser:Boolean,IsSyncWithBackup:Boolean,LicenseType:String,NumLicenses:Int32,ProcessID:Int32")) { }
	}
}
