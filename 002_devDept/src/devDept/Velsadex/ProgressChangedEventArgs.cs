/*
 * Immutable event data that pairs an integer progress value with a message. Both are set once at
 * construction, and no range is checked on the progress value.
 */
using System;

namespace devDept.Velsadex
{
	public class ProgressChangedEventArgs : EventArgs
	{
		private readonly int progress;
		/// <summary>
		/// The one-argument constructor makes this empty. The two-argument form stores whatever it
		/// is given, including null.
		/// </summary>
		private readonly string text;
		//---------------------------
		public ProgressChangedEventArgs(int progress, string text)
		{
		this.progress = progress;
		this.text = text;
		}
		//---------------------------
		public ProgressChangedEventArgs(int progress)
		:this(progress, string.Empty)
		{
		}
		//---------------------------
		public int Progress
		{
			get { return progress; }
		}
		//---------------------------
		public string Text
		{
			get { return text; }
		}
		//---------------------------
	}
}
