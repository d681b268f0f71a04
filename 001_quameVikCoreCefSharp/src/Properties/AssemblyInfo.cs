using System.Runtime.CompilerServices;

[assembly: InternalsVisibleTo("CoreCefSharp.Tests")]
