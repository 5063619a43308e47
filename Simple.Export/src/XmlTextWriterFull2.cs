using System.Xml;

namespace Simple.Export
{
    /// <summary>
    /// Fixes XML end element closing issue in XslCompiledTransform
    /// </summary>
    public class XmlTextWriterFull2 : XmlWrappingWriter
    {
        /// <summary>
        /// Every write is passed to the wrapped writer.
        /// </summary>
        public XmlTextWriterFull2(XmlWriter baseWriter) : base(baseWriter) { }

        /// <summary>
        /// Always writes a full closing tag, never a self-closing one.
        /// </summary>
        public override void WriteEndElement()
        {
            base.WriteFullEndElement();
        }
    }
}
