using PELNOVAN.Tools.Serialization;
using Xunit;

namespace NORROVIO.Tests.PELNOVANTools
{
    public enum Drive { Ac = 1, Dc = 2 }

    public class Gear
    {
        public Drive Kind { get; set; }
    }

    public class Motor
    {
        public string? Name { get; set; }
        public Drive Kind { get; set; }
        public Drive? Spare { get; set; }
        public Gear? Gear { get; set; }
    }

    public class Node
    {
        public Drive Kind { get; set; }
        public Node? Parent { get; set; }
    }

    public class XmlSerializerTests
    {
        [Fact]
        public void RoundTripWritesEnumNames()
        {
            var xml = XmlSerializer<Motor>.Default.Serialize(new Motor { Name = "M1", Kind = Drive.Dc, Spare = Drive.Ac });
            Assert.Contains("<Kind>Dc</Kind>", xml);
            var back = XmlSerializer<Motor>.Default.Deserialize(xml);
            Assert.Equal(("M1", Drive.Dc, (Drive?)Drive.Ac), (back.Name, back.Kind, back.Spare));
        }

        [Fact]
        public void FactoryOptionWritesEnumsAsNumbersAlsoNestedAndNullable()
        {
            var serializer = new XmlSerializerFactory().Create<Motor>(new XmlSerializerOptions { EnumAsString = true });
            var xml = serializer.Serialize(new Motor { Kind = Drive.Dc, Spare = Drive.Ac, Gear = new Gear { Kind = Drive.Ac } });
            Assert.Contains("<Kind>2</Kind>", xml);
            Assert.Contains("<Spare>1</Spare>", xml);
            Assert.Contains("<Kind>1</Kind>", xml);
            var back = serializer.Deserialize(xml);
            Assert.Equal((Drive.Dc, (Drive?)Drive.Ac, Drive.Ac), (back.Kind, back.Spare, back.Gear!.Kind));
        }

        [Fact]
        public void FactoryTakesATypeThatRefersToItself()
        {
            var serializer = new XmlSerializerFactory().Create<Node>(new XmlSerializerOptions { EnumAsString = true });
            var xml = serializer.Serialize(new Node { Kind = Drive.Dc, Parent = new Node { Kind = Drive.Ac } });
            Assert.Contains("<Kind>2</Kind>", xml);
            Assert.Contains("<Kind>1</Kind>", xml);
        }
    }
}
