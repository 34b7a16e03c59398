/*
 * Holds a Windows impersonation context and reverts it on Dispose when one is set. IsImpersonating
 * also reports true when only Active is set.
 */
using System;
using System.Security.Principal;

internal sealed class ImpersonationScope : IDisposable
{
	// Fields
	public WindowsImpersonationContext Context;
	public bool Active;

	// Methods
	public void Dispose()
	{
		if (this.Context != null)
		{
			this.Context.Undo();
		}
		GC.SuppressFinalize(this);
	}
	public bool IsImpersonating()
	{
		return ((this.Context != null) || this.Active);
	}
}
