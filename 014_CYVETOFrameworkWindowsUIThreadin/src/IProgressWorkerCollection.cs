/*
 * Keeps IProgressWorker objects in a CollectionBase list, adding, removing, indexing and searching
 * them through typed members.
 */
using System;
using System.Collections;

namespace CYVETO.Framework.WindowsUI.Threading
{
	/// <summary>
	/// A collection of IProgressWorker objects.
	/// </summary>
	public class IProgressWorkerCollection : CollectionBase
	{
		public int Add(IProgressWorker p)
		{
			return InnerList.Add(p);
		}

		public void Remove(IProgressWorker p)
		{
			InnerList.Remove(p);
		}

		public IProgressWorker this[int index]
		{
			// The as cast returns null, rather than throwing, if the stored item is not an
			// IProgressWorker.
			get { return InnerList[index] as IProgressWorker; }
			set { InnerList[index] = value; }
		}

		public int IndexOf(IProgressWorker ipw)
		{
			return InnerList.IndexOf(ipw);
		}
	}
}
