/*
 * Carries one progress report from a worker to its listeners: a message, a percentage and, for
 * failures, the exception. The exception constructor takes the message from the exception and sets
 * the percentage to zero.
 */
using System;

namespace CYVETO.Framework.WindowsUI.Threading
{
	public delegate void ProgressChangedEventHandler(object sender, ProgressChangedEventArgs e);

	public class ProgressChangedEventArgs :EventArgs
	{
		private string _Message;
		private int _Percentage;
		private Exception _Exception;

		public ProgressChangedEventArgs()
		{
		}

		public ProgressChangedEventArgs(string message, int percentage) : this()
		{
			_Message = message;
			_Percentage = percentage;
		}

		public ProgressChangedEventArgs(Exception ex) :this()
		{
			_Message = ex.Message;
			_Percentage = 0;
			_Exception = ex;
		}
		
		public string Message 
		{
			get {return _Message;}
			set {_Message = value;}
		}

		public int Percentage
		{
			set
			{
				// Only this setter checks the 0 to 100 range; the constructors store the
				// percentage as given.
				if(value < 0 || value > 100)
					throw NewPercentageOutOfRangeException(value);
				_Percentage = value;
			}
			get {return _Percentage;}
		}

		public Exception Exception
		{
			set {_Exception = value;}
			get {return _Exception;}
		}

		public override string ToString()
		{
			// For example, a percentage of 50 and the message "Copying" give the type's full name
			// followed by " - 50% - Copying".
			return String.Format("{0} - {1}% - {2}", base.ToString(), _Percentage, _Message);
		}

		private ArgumentOutOfRangeException NewPercentageOutOfRangeException(int value)
		{
			return new ArgumentOutOfRangeException("value", value, "Percentage must be between 0 and 100.");
		}

	} // class ProgressChangedEventArgs
}
