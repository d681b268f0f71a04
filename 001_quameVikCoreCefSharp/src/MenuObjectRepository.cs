/*
 * Registers an object under a name and lets callers invoke its public methods by name through
 * reflection. Register validates the arguments, stores the object in a concurrent dictionary keyed
 * by name, and scans its methods into ExternalMenuMethod entries whose Function is
 * MethodInfo.Invoke. TryCallMethodAsync targets only the object from the most recent Register
 * call; it invokes the first method with a matching name synchronously and returns a completed
 * task. MenuMethods is a separate dictionary set by callers, which MenuHandler uses to pair menu
 * items with calls.
 */
using System;
using System.Runtime.CompilerServices;
using System.Collections.Concurrent;
using System.Reflection;
using System.Linq;
using System.Threading;
using System.Threading.Tasks;
using System.Windows.Forms;
using System.Collections.Generic;
using CefSharp;
using CefSharp.WinForms;
using CefSharp.Internals;
using quameVik.CoreCefSharp.Binding;

namespace quameVik.CoreCefSharp {
    public class MenuObjectRepository : IMenuObjectRepository, IDisposable {
        /// <summary>
        /// The counter is static, so ids rise across all instances in the process; Interlocked
        /// keeps them unique when threads register at once.
        /// </summary>
        private static long lastId;
        /// <summary>
        /// Identity of the most recently registered object. TryCallMethodAsync looks up only this
        /// one, and after its name is unregistered that lookup returns false.
        /// </summary>
        private ExternalStruct _externalObject = null;
        private string _register_menu_name = null;
        public string RegisterMenuName { get => _register_menu_name; }
        public void Register(string name, object value) {
            // The name is recorded before validation, so RegisterMenuName changes even if the call
            // then throws.
            _register_menu_name = name;

            ArgumentValidation.OrThrowIfNull(name, "name");
            ArgumentValidation.OrThrowIfNull(value, "value");
            if (objects.Values.Count(x => string.Equals(x.Name, name, StringComparison.OrdinalIgnoreCase)) > 0) {
                ArgumentValidation.OrThrowIfNull(name, "Object already bound with name:" + name);
            }

            var type = value.GetType();
            // Rejects primitives and any type whose base type's namespace starts with "System.". A
            // class deriving directly from object has base namespace "System", which lacks the dot
            // and passes. A Form subclass, based in System.Windows.Forms, is rejected.
            if (type.IsPrimitive || type.BaseType.Namespace.StartsWith("System.")) {
                throw new ArgumentException("Primitive class", "value");
            }

            // Only methods are analysed for binding.
            AnalyseObjectForBinding(CreateObject(name, value), true, false);
        }

        /// <summary>
        /// ConcurrentDictionary allows removal while enumerating. The comparison ignores case, so
        /// entries named "Menu" and "menu" are both removed.
        /// </summary>
        public bool UnRegister(string name) {
            var removed = false;
            foreach (var item in objects) {
                if (string.Equals(item.Value.Name, name, StringComparison.OrdinalIgnoreCase)) {
                    removed |= objects.TryRemove(item.Key, out _);
                }
            }
            return removed;
        }

        public void UnRegisterAll() {
            objects.Clear();
        }

        public Task<bool> TryCallMethodAsync(string method_name, object parameters) {
            ArgumentValidation.OrThrowIfNull(_externalObject, "TryCallMethodAsync");

            if (!objects.TryGetValue(_externalObject.Name, out var obj)) {
                return Task.FromResult(false);
            }

            // Overloads share a name, and the first one reflection returns wins.
            var method = obj.Methods.FirstOrDefault(p => p.MethodName == method_name);
            ArgumentValidation.OrThrowIfNull(method, $"Method {method_name} not found on Object of Type {obj.Value.GetType()}");
            try {
                var missingCount = 0;
                try {
                    // Example: a 3-parameter method given {"a"} is called with {"a", Missing,
                    // Missing}; Invoke uses defaults for optional parameters and throws otherwise.
                    // An empty array invokes nothing. Any non-array value, including a single
                    // object, invokes with no arguments, which suits only parameterless methods.
                    if (parameters is object[] parameterList) {
                        if (parameterList.Length > 0) {
                            missingCount = method.ParameterCount - parameterList.Length;
                            if (missingCount > 0) {
                                var newItems = new List<object>(parameterList);
                                for (var i = 0; i < missingCount; i++) {
                                    newItems.Add(Type.Missing);
                                }
                                parameterList = newItems.ToArray();
                            }
                            method.Function(obj.Value, parameterList);
                        }
                    } else {
                        method.Function(obj.Value, null);
                    }
                } catch {
                }
                return Task.FromResult(true);
            } catch {
            }
            return Task.FromResult(false);
        }
        /// <summary>
        /// Keys are method names. MenuHandler enumerates these in order to pair menu items with
        /// methods and passes each Value as the call's parameters.
        /// </summary>
        public Dictionary<string, object> MenuMethods { get; set; }
        public List<string> MenuItemNames { get; set; }
        /// <summary>
        /// Only MenuMethods is cleared; registered objects stay in objects.
        /// </summary>
        void IDisposable.Dispose() {
            if (MenuMethods != null) {
                MenuMethods.Clear();
                MenuMethods = null;
            }
        }

        protected readonly ConcurrentDictionary<string, ExternalObject> objects = new ConcurrentDictionary<string, ExternalObject>();

        #region Private Methods
        private ExternalObject CreateObject(string name, object value) {
            // The same id goes into both records so they describe one registration.
            var newId = Interlocked.Increment(ref lastId);
            _externalObject = new ExternalStruct {
                Id = newId,
                Name = name
            };

            var externalObject = new ExternalObject {
                Id = newId,
                Name = name,
                Value = value
            };

            objects[name] = externalObject;
            return externalObject;
        }

        /// <summary>
        /// Creates a CefSharp Bound Object for the provided MethodInfo
        /// </summary>
        /// <param name="methodInfo">Method to be Bound</param>
        private static ExternalMenuMethod CreateExternalMenuMethod(MethodInfo methodInfo) {
            var extMethod = new ExternalMenuMethod {
                MethodName = methodInfo.Name,
                Function = methodInfo.Invoke,
                ReturnType = methodInfo.ReturnType,
                ParameterCount = methodInfo.GetParameters().Length
            };

            extMethod.Parameters = methodInfo.GetParameters().Select(t =>
                new MethodParameter {
                    IsParamArray = t.GetCustomAttributes(typeof(ParamArrayAttribute), false).Length > 0,
                    Type = t.ParameterType
                }).ToList();
            // True when any parameter carries ParamArrayAttribute, i.e. is declared with params.
            extMethod.HasParamArray = extMethod.Parameters.LastOrDefault(t => t.IsParamArray) != null;

            return extMethod;
        }

        private void AnalyseObjectForBinding(ExternalObject menuObject, bool analyseMethods, bool analyseProperties) {
            ArgumentValidation.OrThrowIfNull(menuObject.Value, "ExternalClassObject");

            var type = menuObject.Value.GetType();
            if (type.IsPrimitive || type == typeof(string)) {
                return;
            }

            if (analyseMethods) {
                // DeclaredOnly leaves out inherited methods, including those of object, and
                // IsSpecialName drops property and event accessors.
                var methods = type.GetMethods(BindingFlags.Instance | BindingFlags.Public | BindingFlags.DeclaredOnly).Where(p => !p.IsSpecialName && !p.IsConstructor);
                foreach (var methodInfo in methods) {
                    // The attributes must equal exactly Public | HideBySig, so virtual and
                    // override methods are skipped; only plain non-virtual public methods bind.
                    if ((methodInfo.ReturnType == typeof(Type)) || (methodInfo.Attributes != (MethodAttributes.Public | MethodAttributes.HideBySig))) {
                        continue;
                    }
                    //Analyse object methods for binding
                    menuObject.Methods.Add(CreateExternalMenuMethod(methodInfo));
                }
            }

            if (analyseProperties) {
                var properties = type.GetProperties(BindingFlags.Public | BindingFlags.NonPublic | BindingFlags.Instance).Where(p => !p.IsSpecialName);
                foreach (var propertyInfo in properties) {
                    var isIndexer = propertyInfo.GetIndexParameters().Length > 0;
                    if (propertyInfo.PropertyType == typeof(Type) || isIndexer) {
                        continue;
                    }
                }
            }
        }

        #endregion
    }
}
