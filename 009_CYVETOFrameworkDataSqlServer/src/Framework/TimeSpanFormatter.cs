using System;

namespace CYVETO.Framework.Utilities
{
	public class TimeSpanFormatter
	{
		/// <summary>
		/// Whole hours, minutes and seconds as "h:mm:ss"; 3725.6 seconds give "1:02:05".
		/// </summary>
		public static string ToCYVETOTimeSpanFormat(TimeSpan timeSpan)
		{
			return string.Format("{0}:{1:00}:{2:00}", (int)timeSpan.TotalHours, timeSpan.Minutes, timeSpan.Seconds);
		}
	}
}
