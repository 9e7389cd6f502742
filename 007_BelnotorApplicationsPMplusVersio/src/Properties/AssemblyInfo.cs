using System.Reflection;
using System.Runtime.CompilerServices;

[assembly: AssemblyTitle("PMplus.Versions")]
[assembly: AssemblyProduct("PM+")]
[assembly: InternalsVisibleTo("Versions.Tests")]
