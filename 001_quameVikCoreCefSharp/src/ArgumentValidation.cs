using System;

namespace quameVik.CoreCefSharp {
    internal static class ArgumentValidation {
        /// <summary>
        /// Throws ArgumentNullException carrying <paramref name="name"/> when the value is null; any other
        /// value passes.
        /// </summary>
        internal static void OrThrowIfNull(object value, string name) {
            if (value == null) {
                throw new ArgumentNullException(name);
            }
        }
    }
}
