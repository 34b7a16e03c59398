/*
 * Base for disposable objects that only records disposal: Dispose sets a flag that Disposed
 * reports, and overrides that skip base.Dispose leave it false.
 */
namespace devDept.Velsadex
{
    using System;
    using System.ComponentModel;

    public abstract class DisposableBase : IDisposable
    {
        private bool disposed;

        protected DisposableBase()
        {
        }

        [Browsable(false)]
        public bool Disposed
        {
            get
            {
                return disposed;
            }
        }

        public virtual void Dispose()
        {
            disposed = true;
        }
    }
}
