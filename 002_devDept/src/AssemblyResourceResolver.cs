/*
 * Opens embedded manifest resources addressed by a URI whose host names an assembly and whose path
 * names the resource. OpenStream first finds the assembly, then turns the path into a dotted
 * resource name. It returns the exact match, or else the first resource whose name ends with that
 * name, compared case-insensitively, and returns null when nothing is found.
 */
using System;
using System.IO;
using System.Reflection;
using System.Collections.Generic;

sealed class AssemblyResourceResolver : ResourceResolverBase
{
    public AssemblyResourceResolver()
    {
    }

    [System.Runtime.CompilerServices.SpecialName]
    public string GetName()
    {
        return "ManifestResourceResolver<Assembly>";
    }

    [System.Runtime.CompilerServices.SpecialName]
    public bool HasUriSupport()
    {
        return true;
    }

    /// <summary>
    /// Accepts every non-null URI, so whether a resource really exists is only learned when
    /// OpenStream returns null.
    /// </summary>
    public bool CanResolve(Uri absoluteUri)
    {
        if (absoluteUri == null)
        {
            throw new ArgumentNullException(base.GetType().Name);
        }
        return true;
    }

    public Stream OpenStream(Uri absoluteUri)
    {
        if (absoluteUri == null)
        {
            throw new ArgumentNullException(base.GetType().Name);
        }
        // The host is taken as the assembly's simple name. If loading it throws, the already
        // loaded assemblies are scanned for a case-insensitive name match instead, and any failure
        // in that scan yields null.
        Assembly assembly = null;
        try
        {
            assembly = Assembly.Load(absoluteUri.Host);
            if (assembly == null)
            {
                return null;
            }
        }
        catch
        {
            try
            {
                Assembly[] assemblies = AppDomain.CurrentDomain.GetAssemblies();
                foreach (Assembly a in assemblies)
                {
                    if (String.Compare(absoluteUri.Host, a.GetName().Name, true) == 0)
                    {
                        assembly = a;
                        break;
                    }
                }
                if (assembly == null)
                {
                    return null;
                }
            }
            catch
            {
                return null;
            }
        }

        // Leading slashes and backslashes are skipped and both separators become dots, so
        // /Images/a.png becomes Images.a.png. Any query string stays part of the name.
        int n = 0;
        while ((absoluteUri.PathAndQuery.Length > n) && (absoluteUri.PathAndQuery[n] == '/' || absoluteUri.PathAndQuery[n] == '\\')) n++;
        string path = absoluteUri.PathAndQuery.Substring(n);
        path = path.Replace('/', '.');
        path = path.Replace('\\', '.');

        Stream stream = assembly.GetManifestResourceStream(path);
        if (stream != null) return stream;


        IEnumerator<string> resources = AssemblyResources.GetResourceNames(assembly).GetEnumerator();

        while (resources.MoveNext())
        {
            string resource = resources.Current;

            // Suffix match: Images.a.png matches a resource named Foo.Images.a.png, so callers may
            // omit a leading prefix. The first match in enumeration order wins.
            if (resource.Length < path.Length)
            {
                continue;
            }

            if (String.Compare(resource, resource.Length - path.Length, path, 0, path.Length, true) == 0)
            {
                return assembly.GetManifestResourceStream(resource);
            }
        }

        return null;
    }
}
