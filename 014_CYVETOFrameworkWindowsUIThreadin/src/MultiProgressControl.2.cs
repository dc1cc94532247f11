namespace CYVETO.Framework.WindowsUI.Threading
{
	/// <summary>
	/// Handler signature for an event that reports completion of several tasks.
	/// </summary>
	public delegate void MultiTasksCompletedEventHandler(object sender, MultiTasksCompletedEventArgs e);

}
