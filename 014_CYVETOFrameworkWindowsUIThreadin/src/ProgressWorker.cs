/*
 * Abstract base for a unit of work that reports progress. Subclasses implement Run and raise
 * ProgressChanged through OnProgressChanged; Cancel sets the protected ShouldCancel flag for Run
 * to read, and Reset clears it before a rerun.
 */
namespace CYVETO.Framework.WindowsUI.Threading
{
	#region ProgressWorker Class

	/// <summary>
	/// Summary description for ProgressWorker.
	/// </summary>
	public abstract class ProgressWorker : IProgressWorker
	{
		#region Fields

		private string description = string.Empty;
		/// <summary>
		/// Setting this does not stop Run by itself; a subclass's Run has to check it.
		/// </summary>
		protected bool ShouldCancel;

		#endregion Fields

		#region Constructors

		public ProgressWorker()
		{
			Description = string.Empty;
		}

		public ProgressWorker(string description)
		{
			Description = description;
		}

		#endregion Constructors

		#region Properties

		public string Description
		{
			get
			{
				return description;
			}
			set
			{
				description = value;
			}
		}

		#endregion Properties
		
		#region Methods

		public abstract bool Run();
		public virtual void Cancel()
		{
			ShouldCancel = true;
		}

		public virtual void Reset()
		{
			ShouldCancel = false;
		}

		#endregion Methods

		#region Event Handlers

		public event ProgressChangedEventHandler ProgressChanged;

		#endregion Event Handlers

		#region Event Handling Methods

		protected virtual void OnProgressChanged (ProgressChangedEventArgs e)
		{
			// Copies the delegate first so a handler removed on another thread after the null
			// check cannot cause a null call.
			ProgressChangedEventHandler pce = ProgressChanged;
			if (pce != null) pce(this, e);
		}

		#endregion Event Handling Methods
	}

	#endregion ProgressWorker Class
}
