namespace CYVETO.Framework.Data.SqlServer.WindowsUI
{
    /// <summary>
    /// Handler for the event raised when the databases validation finishes.
    /// </summary>
    public delegate void DatabaseValidationFinishedEventHandler(object sender, DatabaseValidatorEventArg e);
}
