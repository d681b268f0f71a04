/*
 * Base class that gives derived types a one-time dispose flag. IDisposable.Dispose runs
 * Dispose(true); later calls return early because the volatile flag is already set. After that
 * point, CheckDisposed throws ObjectDisposedException.
 */
using System;

namespace quameVik.CoreCefSharp.Json {
    public abstract class Disposable : MarshalByRefObject, IDisposable {
        #region Constructor Dectructor

        protected Disposable() {
        }

        #endregion

        #region IDisposable Members

        public bool IsDisposed {
            get { return _isDisposed; }
            private set { _isDisposed = value; }
        }

        /// <summary>
        /// The flag is set before anything else, so a second call does nothing. This class declares
        /// no finalizer, so GC.SuppressFinalize only matters for a derived type that adds one.
        /// </summary>
        protected virtual void Dispose(bool disposing) {
            if (IsDisposed) {
                return;
            }

            IsDisposed = true;

            if (disposing) {
                GC.SuppressFinalize(this);
            }
        }

        protected void CheckDisposed() {
            if (IsDisposed) {
                throw new ObjectDisposedException(GetType().FullName);
            }
        }

        void IDisposable.Dispose() {
            Dispose(true);
        }

        #endregion

        #region Property DATA

        private volatile bool _isDisposed;

        #endregion
    }
}
