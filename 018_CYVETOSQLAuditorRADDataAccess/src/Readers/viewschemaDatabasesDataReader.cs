using System;

namespace CYVETO.SQLAuditor.RAD.DataAccess.Readers
{
    using CYVETO.SQLAuditor.RAD.DataAccess.Readers.Base;
    
    /// <summary>
    ///    This class represents an ADO.NET data reader that is to be used when
    ///    using a user interface control such as data grid.
    /// </summary>
    [Serializable]
    public class viewschemaDatabasesDataReader : viewschemaDatabasesDataReaderBase
    {
    }
}
