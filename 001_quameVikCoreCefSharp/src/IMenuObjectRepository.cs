using System.Collections.Generic;
using System.Threading.Tasks;

namespace quameVik.CoreCefSharp {
    /// <summary>
    /// The object whose methods the browser's custom context menu calls: MenuMethods maps each method
    /// name, in menu order, to the arguments it is called with.
    /// </summary>
    public interface IMenuObjectRepository {
        void Register(string name, object value);
        Task<bool> TryCallMethodAsync(string method_name, object parameters);
        Dictionary<string, object> MenuMethods { get; set; }
    }

    internal static class DictionaryExtension {
        /// <summary>
        /// A shallow copy, so entries can be removed from it while the original is enumerated.
        /// </summary>
        internal static Dictionary<TKey, TValue> Clone<TKey, TValue>(this Dictionary<TKey, TValue> source) {
            return new Dictionary<TKey, TValue>(source);
        }
    }
}
