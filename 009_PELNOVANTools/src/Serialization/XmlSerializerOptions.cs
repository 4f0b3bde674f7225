/*
 * Settings for XmlSerializerFactory; when EnumAsString is true, enum members are mapped to their
 * numbers.
 */
namespace PELNOVAN.Tools.Serialization
{
    public class XmlSerializerOptions
    {
        public bool EnumAsString { get; set; }
    }
}
