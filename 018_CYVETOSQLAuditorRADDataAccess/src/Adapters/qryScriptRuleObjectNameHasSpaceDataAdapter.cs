/*
 * Provides one shared qryScriptRuleObjectNameHasSpace adapter through Instance, built by the
 * static constructor with the parameterless constructor; the other constructor hands a
 * DatabaseConnection to the base.
 */
namespace CYVETO.SQLAuditor.RAD.DataAccess.Adapters
{
	using global::RAD.AppFramework.Data;
	using CYVETO.SQLAuditor.RAD.DataAccess.Adapters.Base;
		
	
	
	public class qryScriptRuleObjectNameHasSpaceDataAdapter : qryScriptRuleObjectNameHasSpaceDataAdapterBase
	{
	
		/// <summary>
		/// Assigned only in the static constructor, so every Instance read returns the same object.
		/// </summary>
		private static qryScriptRuleObjectNameHasSpaceDataAdapter m_Instance;

		
		public qryScriptRuleObjectNameHasSpaceDataAdapter(DatabaseConnection dbconnection) : base(dbconnection)
		{
		}
		
		public qryScriptRuleObjectNameHasSpaceDataAdapter() : base()
		{
		}
	
		static qryScriptRuleObjectNameHasSpaceDataAdapter()
		{
			m_Instance = new qryScriptRuleObjectNameHasSpaceDataAdapter();
		}
	
		public static qryScriptRuleObjectNameHasSpaceDataAdapter Instance
		{
			get {return m_Instance;}
		}
	}
}
