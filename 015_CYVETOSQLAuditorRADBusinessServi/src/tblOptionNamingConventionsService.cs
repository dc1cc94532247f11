using CYVETO.SQLAuditor.RAD.BusinessService.Base;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
	public partial class tblOptionNamingConventionsService : tblOptionNamingConventionsServiceBase
	{
	}
}
