/*
 * Concrete internal worker over SqlDeployWorkerBase; its parameterless constructor passes a null
 * configuration.
 */
namespace CYVETO.Framework.Data.SqlServer
{
	internal class SqlDeployWorker : SqlDeployWorkerBase
	{
		public SqlDeployWorker(DBConfig passedConfiguration)
			: base(passedConfiguration)
		{
			
		}
		 
		public SqlDeployWorker()
			: base(null)
		{
			
		}	
	}
}
