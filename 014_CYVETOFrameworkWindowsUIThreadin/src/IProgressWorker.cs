namespace CYVETO.Framework.WindowsUI.Threading
{
	/**
	 * This is a basic interface used when you just need to track the progress of a single task
	 */
	public interface IProgressWorker
	{
		event ProgressChangedEventHandler ProgressChanged;
		string Description{get;}
		bool Run();
		void Cancel();
		void Reset();
	}

}
