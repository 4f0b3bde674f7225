/*
 * Declares two attributes that only carry data: a struct marker, and an assembly-level one holding
 * four strings. Each may be applied once per target and is not inherited.
 */
using System;

namespace PELNOVAN.Ext.CompilerServices;

[AttributeUsage(System.AttributeTargets.Struct, AllowMultiple = false, Inherited = false)]
public class DiscriminatedUnionAttribute : Attribute
{
}

/// <summary>
/// Specifies an external project reference to pull model definitions from. 
/// </summary>
[AttributeUsage(System.AttributeTargets.Assembly, AllowMultiple = false, Inherited = false)]
public class NorrovioCopyModelsAttribute : Attribute
{
    /// <summary>
    /// Stores the four arguments unchanged, without checks, in get-only properties, so the values
    /// stay fixed after construction.
    /// </summary>
    public NorrovioCopyModelsAttribute(string sourceAssembly, string sourceNamespace, string targetNamespace, string suffixFilter)
    {
        SourceAssembly = sourceAssembly;
        SourceNamespace = sourceNamespace;
        TargetNamespace = targetNamespace;
        SuffixFilter = suffixFilter;
    }
    public string SourceAssembly {get;}
    public string SourceNamespace {get;}
    public string TargetNamespace {get;}
    public string SuffixFilter {get;}
}
