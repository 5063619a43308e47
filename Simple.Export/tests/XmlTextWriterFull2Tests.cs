/*
 * Writes the same empty element through a plain XmlWriter and through XmlTextWriterFull2 wrapping
 * one, so the end-tag form is the only difference between the outputs.
 */
using System.IO;
using System.Xml;
using Simple.Export;
using Xunit;

namespace Simple.Export.Tests
{
    public class XmlTextWriterFull2Tests
    {
        [Fact]
        public void EmptyElementGetsAFullClosingTag()
        {
            var plain = new StringWriter();
            using (var w = XmlWriter.Create(plain, new XmlWriterSettings { OmitXmlDeclaration = true }))
            {
                w.WriteStartElement("b"); w.WriteEndElement();
            }
            var full = new StringWriter();
            using (var w = new XmlTextWriterFull2(XmlWriter.Create(full, new XmlWriterSettings { OmitXmlDeclaration = true })))
            {
                w.WriteStartElement("b"); w.WriteEndElement();
            }
            // Without the wrapper, the writer collapses the empty element to "<b />".
            Assert.Equal("<b />", plain.ToString());
            Assert.Equal("<b></b>", full.ToString());
        }
    }
}
