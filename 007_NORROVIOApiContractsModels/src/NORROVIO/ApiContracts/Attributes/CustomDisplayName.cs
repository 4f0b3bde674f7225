using System;

namespace NORROVIO.ApiContracts.Attributes;

/// <summary>
/// Custom attribute for user-friendly names in verification protocols.
/// </summary>
/// <param name="name">The custom name to be displayed.</param>
[System.AttributeUsage(AttributeTargets.Class | AttributeTargets.Property, Inherited = false, AllowMultiple = false)]
public class CustomDisplayName(string name) : Attribute
{
    /// <summary>
    /// Custom name of the type or property.
    /// </summary>
    public string Name { get; } = name;
}
