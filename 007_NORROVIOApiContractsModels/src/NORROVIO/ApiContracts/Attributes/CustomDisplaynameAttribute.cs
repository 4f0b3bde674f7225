/*
 * Attribute holding one display name string, applicable to any target.
 */
#nullable enable

using System;

namespace NORROVIO.ApiContracts.Attributes;
[AttributeUsage(AttributeTargets.All)]
public class CustomDisplayNameAttribute(string name) : Attribute
{
    public string Name { get; } = name;
}
