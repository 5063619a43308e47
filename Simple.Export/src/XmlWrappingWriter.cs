/*
 * Provides a base XmlWriter that forwards every abstract member and the state properties to an
 * inner writer given at construction. A subclass overrides single methods to change the output,
 * while settings, write state, namespace lookups and all other calls still come from the wrapped
 * writer. Close passes through, so closing the wrapper closes the inner writer as well.
 */
using System;
using System.Xml;

namespace Simple.Export
{
    /// <summary>
    /// Passes every call to the XmlWriter it wraps, so a derived writer overrides only what it
    /// changes
    /// </summary>
    public abstract class XmlWrappingWriter : XmlWriter
    {
        /// <summary>
        /// Receives every call made on the wrapper; the constructor guarantees it is not null.
        /// </summary>
        private readonly XmlWriter _writer;

        protected XmlWrappingWriter(XmlWriter baseWriter)
        {
            // A null writer is refused at construction instead of failing at the first write.
            _writer = baseWriter ?? throw new ArgumentNullException("baseWriter");
        }

        /// <summary>
        /// Settings and state report the inner writer's values, so callers see the configuration
        /// and position of the writer that actually produces output.
        /// </summary>
        public override XmlWriterSettings Settings { get { return _writer.Settings; } }
        public override WriteState WriteState { get { return _writer.WriteState; } }
        public override XmlSpace XmlSpace { get { return _writer.XmlSpace; } }
        public override string XmlLang { get { return _writer.XmlLang; } }

        public override void WriteStartDocument() { _writer.WriteStartDocument(); }
        public override void WriteStartDocument(bool standalone) { _writer.WriteStartDocument(standalone); }
        public override void WriteEndDocument() { _writer.WriteEndDocument(); }
        public override void WriteDocType(string name, string pubid, string sysid, string subset) { _writer.WriteDocType(name, pubid, sysid, subset); }
        public override void WriteStartElement(string prefix, string localName, string ns) { _writer.WriteStartElement(prefix, localName, ns); }
        public override void WriteEndElement() { _writer.WriteEndElement(); }
        /// <summary>
        /// WriteEndElement and WriteFullEndElement stay separate calls here, so a subclass can
        /// change one without affecting the other.
        /// </summary>
        public override void WriteFullEndElement() { _writer.WriteFullEndElement(); }
        public override void WriteStartAttribute(string prefix, string localName, string ns) { _writer.WriteStartAttribute(prefix, localName, ns); }
        public override void WriteEndAttribute() { _writer.WriteEndAttribute(); }
        public override void WriteCData(string text) { _writer.WriteCData(text); }
        public override void WriteComment(string text) { _writer.WriteComment(text); }
        public override void WriteProcessingInstruction(string name, string text) { _writer.WriteProcessingInstruction(name, text); }
        public override void WriteEntityRef(string name) { _writer.WriteEntityRef(name); }
        public override void WriteCharEntity(char ch) { _writer.WriteCharEntity(ch); }
        public override void WriteWhitespace(string ws) { _writer.WriteWhitespace(ws); }
        public override void WriteString(string text) { _writer.WriteString(text); }
        public override void WriteSurrogateCharEntity(char lowChar, char highChar) { _writer.WriteSurrogateCharEntity(lowChar, highChar); }
        public override void WriteChars(char[] buffer, int index, int count) { _writer.WriteChars(buffer, index, count); }
        public override void WriteRaw(char[] buffer, int index, int count) { _writer.WriteRaw(buffer, index, count); }
        public override void WriteRaw(string data) { _writer.WriteRaw(data); }
        public override void WriteBase64(byte[] buffer, int index, int count) { _writer.WriteBase64(buffer, index, count); }
        /// <summary>
        /// Close and Flush pass straight through; the wrapper holds no buffer of its own.
        /// </summary>
        public override void Close() { _writer.Close(); }
        public override void Flush() { _writer.Flush(); }
        /// <summary>
        /// Prefix lookups use the namespace scope the inner writer has built up.
        /// </summary>
        public override string LookupPrefix(string ns) { return _writer.LookupPrefix(ns); }
    }
}
