using System.Data.OleDb;

using RAD.AppFramework;
using RAD.AppFramework.Data;
using RAD.AppFramework.QueryObjects;

using CYVETO.SQLAuditor.RAD.Common;
using CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
    /// <summary>
    /// This class is a concrete DataReader for the qrySchemaRelationList view.
    /// Meta description for the qrySchemaRelationList view: 
    /// 
    /// </summary>
    /// <remarks>
    /// This is a concrete Reader object that inherits from the leveled abstract one.
    /// We place the concrete one separately in the project so that the user can customize the existing base methods
    /// if needed without worrying abour regeneration changes over that version.
    /// </remarks>
    /// <example>
    /// The following example illustrates the use of the Reader object.
    /// <code>
    /// // Use this object to loop through all the records inside
    /// // the qrySchemaRelationList view.
    /// 
    /// qrySchemaRelationListDataReader objQrySchemaRelationListDataReader = new qrySchemaRelationListDataReader();
    /// objQrySchemaRelationListDataReader.SelectAll();
    /// while (objQrySchemaRelationListDataReader.Read())
    /// {
    /// // Use the properties to access each column
    /// // within this row...
    /// 
    /// // Example:
    /// if (objQrySchemaRelationListDataReader.ObjectOwner == "My Value")
    /// {
    /// //...
    /// }
    /// 
    /// //...
    /// } // while() loop ends here
    /// </code>
    /// <para>Visit http://www.mygeneration.com for more</para>
    /// </example>
    public class qrySchemaRelationListDataReader : qrySchemaRelationListDataReaderBase 
	{	
		/// <summary>
		/// Default constructor.
		/// </summary>
		public qrySchemaRelationListDataReader()
		{
		}
	} //End qrySchemaRelationListDataReader 
} //End namespace
