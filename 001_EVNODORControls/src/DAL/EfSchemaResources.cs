using System;
using System.Reflection;

namespace System.Runtime.CompilerServices
{
    // .NET Framework 4.8 lacks this attribute; the compiler needs only its name.
    [AttributeUsage(AttributeTargets.Method, Inherited = false)]
    internal sealed class ModuleInitializerAttribute : Attribute
    {
    }
}

namespace EVNODOR.Controls.DAL
{
    /// <summary>
    /// Mono's System.Data.Entity is built without its embedded resources: the XML schemas that check
    /// the .csdl/.ssdl/.msl files and SqlClient's provider manifest. When it asks for one of them and
    /// finds nothing, this hands it the same file from the EntityFramework package, which carries them
    /// under the same names. On .NET Framework they are found and this handler is never asked.
    /// Registered when this assembly loads, so it serves every EF model here.
    /// </summary>
    internal static class EfSchemaResources
    {
        private static readonly string[] contenitori = { "EntityFramework", "EntityFramework.SqlServer" };

        [System.Runtime.CompilerServices.ModuleInitializer]
        internal static void Registra()
        {
            AppDomain.CurrentDomain.ResourceResolve += Risolvi;
        }

        private static Assembly Risolvi(object sender, ResolveEventArgs args)
        {
            if (args.RequestingAssembly != typeof(System.Data.Objects.ObjectContext).Assembly)
                return null;
            foreach (string nome in contenitori)
            {
                Assembly contenitore = Assembly.Load(nome + ", Version=6.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089");
                if (Array.IndexOf(contenitore.GetManifestResourceNames(), args.Name) >= 0)
                    return contenitore;
            }
            return null;
        }
    }
}
