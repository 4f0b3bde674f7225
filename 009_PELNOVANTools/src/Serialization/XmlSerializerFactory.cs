/*
 * Builds XML serializers whose attribute overrides depend on XmlSerializerOptions. Both Create
 * methods call CreateAttributeOverrides, which, when EnumAsString is true, walks the entity's type
 * graph through GetRelevantEnumTypes and maps every enum member to its numeric value as XML text.
 * The walk follows XmlInclude types and properties that are both readable and writable, and skips
 * ignored members and simple types. The resulting overrides go either to a framework XmlSerializer
 * or to the typed wrapper.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;
using System.Xml.Serialization;
using PELNOVAN.Tools.Extensions;

namespace PELNOVAN.Tools.Serialization
{
    public class XmlSerializerFactory
    {
        protected static bool IsSimpleDataType(Type type)
        {
            type.Check4ArgumentNull(nameof(type));
            // These types hold no properties that could lead to enums, so the walk stops at them.
            return type.IsPrimitive || type == typeof(string) || type == typeof(decimal);
        }

        protected static IEnumerable<Type> GetXmlIncludedTypes(Type type)
        {
            type.Check4ArgumentNull(nameof(type));
            // Passing true also collects XmlInclude attributes declared on base classes.
            return type.GetCustomAttributes<XmlIncludeAttribute>(true).Select(attribute => attribute.Type);
        }

        protected static bool IsXmlIgnored(MemberInfo info)
        {
            info.Check4ArgumentNull(nameof(info));
            return info.GetCustomAttributes(typeof(XmlIgnoreAttribute), true).Any();
        }

        protected static IEnumerable<Type> GetRelevantEnumTypes(Type type)
        {
            type.Check4ArgumentNull(nameof(type));
            // Distinct is needed because the same enum can be reached through several properties,
            // and each enum should get its overrides only once.
            return GetRelevantEnumTypesInternal(type).Distinct();
        }

        protected static XmlAttributeOverrides CreateAttributeOverrides(Type type, XmlSerializerOptions options)
        {
            type.Check4ArgumentNull(nameof(type));
            options.Check4ArgumentNull(nameof(options));
            XmlAttributeOverrides attributeOverrides = new();

            if(options.EnumAsString)
            {
                AddEnumToNumberOverrides(attributeOverrides, type);
            }

            return attributeOverrides;
        }

        protected static void AddEnumToNumberOverrides(XmlAttributeOverrides attributeOverrides, Type type)
        {
            attributeOverrides.Check4ArgumentNull(nameof(attributeOverrides));
            type.Check4ArgumentNull(nameof(type));
            foreach(Type enumType in GetRelevantEnumTypes(type))
            {
                foreach(object item in Enum.GetValues(enumType))
                {
                    // For a member Red = 2, the override gives XmlEnum "2", so the XML holds "2"
                    // instead of "Red"; a ulong value above long.MaxValue makes Convert.ToInt64
                    // throw OverflowException.
                    attributeOverrides.Add(enumType, item.ToString(), new() { XmlEnum = new(Convert.ToInt64(item) + "") });
                }
            }
        }

        public XmlSerializer Create(Type entityType, XmlSerializerOptions options)
        {
            entityType.Check4ArgumentNull(nameof(entityType));
            options.Check4ArgumentNull(nameof(options));
            // Returns the framework serializer; the generic overload returns the typed wrapper
            // with the same overrides.
            return new(entityType, CreateAttributeOverrides(entityType, options));
        }

        public XmlSerializer<TEntity> Create<TEntity>(XmlSerializerOptions options)
        {
            options.Check4ArgumentNull(nameof(options));
            return new(CreateAttributeOverrides(typeof(TEntity), options));
        }

        /// <summary>
        /// Walks the types the serializer would touch and yields every enum type found, including
        /// those inside Nullable&lt;T&gt;. Each type is walked once, so a type that refers to
        /// itself, directly or indirectly, is not walked again.
        /// </summary>
        private static IEnumerable<Type> GetRelevantEnumTypesInternal(Type type)
        {
            return GetRelevantEnumTypesInternal(type, new HashSet<Type>());
        }

        private static IEnumerable<Type> GetRelevantEnumTypesInternal(Type type, HashSet<Type> visited)
        {
            // The type is added to visited before the ignore check, so an ignored type is also
            // never examined again.
            if(visited.Add(type) && !IsXmlIgnored(type))
            {
                foreach(Type includedType in GetXmlIncludedTypes(type))
                {
                    foreach(Type enumType in GetRelevantEnumTypesInternal(includedType, visited))
                    {
                        yield return enumType;
                    }
                }

                foreach(PropertyInfo propertyInfo in type.GetProperties())
                {
                    if(IsXmlIgnored(propertyInfo))
                        continue;

                    // Properties without both a getter and a setter are left out of the walk.
                    if(!propertyInfo.CanRead || !propertyInfo.CanWrite)
                        continue;

                    if(propertyInfo.PropertyType.IsEnum)
                    {
                        yield return propertyInfo.PropertyType;
                        continue;
                    }

                    if(IsSimpleDataType(propertyInfo.PropertyType))
                        continue;

                    // Handles cases such as Color?, where IsEnum is false on the property type
                    // itself; a Nullable<int> fails this test and falls through to the walk.
                    if(propertyInfo.PropertyType.TryGetUnderlyingTypeIfNullableType(out Type underlyingType) && underlyingType.IsEnum)
                    {
                        yield return underlyingType;
                        continue;
                    }

                    // Any other type, including classes and structs, is walked through its own
                    // public properties with the shared visited set.
                    foreach(Type enumType in GetRelevantEnumTypesInternal(propertyInfo.PropertyType, visited))
                    {
                        yield return enumType;
                    }
                }
            }
        }
    }
}
