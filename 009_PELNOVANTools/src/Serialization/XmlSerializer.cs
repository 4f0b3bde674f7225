/*
 * Typed wrapper around the framework XmlSerializer that casts results to TEntity and offers stream
 * and string forms. The shared Default instance uses no overrides, while the overrides constructor
 * lets callers such as XmlSerializerFactory change the mapping.
 */
using System.Diagnostics.CodeAnalysis;
using System.IO;
using System.Xml.Serialization;

namespace PELNOVAN.Tools.Serialization
{
    public class XmlSerializer<TEntity>
    {
        public XmlSerializer()
        {
            Serializer = new(typeof(TEntity));
        }

        public XmlSerializer(XmlAttributeOverrides overrides)
        {
            Serializer = new(typeof(TEntity), overrides);
        }

        /// <summary>
        /// Created once for each closed TEntity type and shared by all callers.
        /// </summary>
        public static XmlSerializer<TEntity> Default { get; } = new();

        protected XmlSerializer Serializer { get; }

        public void Serialize(Stream stream, TEntity entity)
        {
            Serializer.Serialize(stream, entity);
        }

        public string Serialize(TEntity entity)
        {
            using StringWriter sw = new();
            Serializer.Serialize(sw, entity);
            // Because a StringWriter is used, the XML declaration names UTF-16 as its encoding.
            return sw.ToString();
        }

        public TEntity Deserialize(Stream stream)
        {
            return  (TEntity)Serializer.Deserialize(stream);
        }

        public TEntity Deserialize(string xml)
        {
            using StringReader stringReader = new(xml);
            // Malformed XML surfaces as an InvalidOperationException from the underlying
            // serializer.
            return (TEntity)Serializer.Deserialize(stringReader);
        }
    }
}
