/*
 * Gives JavaScript the .NET member names unchanged: both bound members and the properties and
 * fields of returned objects keep their own Name and casing.
 */
using System.Reflection;
using CefSharp.JavascriptBinding;

namespace quameVik.CoreCefSharp
{
    internal class CustomJavascriptNameConverter : IJavascriptNameConverter
    {
        public string ConvertReturnedObjectPropertyAndFieldToNameJavascript(MemberInfo memberInfo)
        {
            return memberInfo.Name;
        }

        public string ConvertToJavascript(MemberInfo memberInfo)
        {
            return memberInfo.Name;
        }
    }
}
