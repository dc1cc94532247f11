/*
 * Gives the generated qrySchemaRelationList service one shared instance, built once by the static
 * constructor with its own connection and returned by Instance.
 */
using System;
using RAD.AppFramework;
using RAD.AppFramework.Data;

using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.Data;
using CYVETO.SQLAuditor.RAD.DataAccess.Adapters;

namespace CYVETO.SQLAuditor.RAD.BusinessService
{
    // Service Object generated from qrySchemaRelationList
    public partial class qrySchemaRelationListService : Base.qrySchemaRelationListServiceBase
    {
        private static qrySchemaRelationListService m_Instance;
        #region constructors
        public qrySchemaRelationListService() : base()
        {
        }

        /// <summary>
        /// Passes the caller's connection to the base, which adopts it and builds the adapter on
        /// it; the shared instance is not affected.
        /// </summary>
        public qrySchemaRelationListService(DatabaseConnection connection)
            : base(connection)
        {
        }

        static qrySchemaRelationListService()
        {
            m_Instance = new qrySchemaRelationListService();
        }

        #endregion
        public static qrySchemaRelationListService Instance
        {
            get { return m_Instance; }
        }

        #region Non-generated methods
        #endregion
    }
}
