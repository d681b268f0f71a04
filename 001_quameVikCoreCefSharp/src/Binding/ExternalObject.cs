using System;
using System.Collections.Generic;

namespace quameVik.CoreCefSharp.Binding {
    /// <summary>
    /// Id and name of the object most recently registered on a MenuObjectRepository.
    /// </summary>
    public class ExternalStruct {
        public long Id { get; set; }
        public string Name { get; set; }
    }

    /// <summary>
    /// A registered object and the methods the menu can call on it.
    /// </summary>
    public class ExternalObject {
        public long Id { get; set; }
        public string Name { get; set; }
        public object Value { get; set; }
        public List<ExternalMenuMethod> Methods { get; } = new List<ExternalMenuMethod>();
    }

    /// <summary>
    /// A bound method: Function invokes it on an object with an argument array.
    /// </summary>
    public class ExternalMenuMethod {
        public string MethodName { get; set; }
        public Func<object, object[], object> Function { get; set; }
        public Type ReturnType { get; set; }
        public int ParameterCount { get; set; }
        public List<MethodParameter> Parameters { get; set; }
        public bool HasParamArray { get; set; }
    }

    public class MethodParameter {
        public bool IsParamArray { get; set; }
        public Type Type { get; set; }
    }
}
