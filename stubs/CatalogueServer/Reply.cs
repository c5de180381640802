// The answers of the stand-in catalogue server, written as ASMX writes them: for the HttpGet
// binding the result is the document root (<DataSet>, <string>, the returned node); for SOAP it is
// <OpResult> inside <OpResponse>, in the request element's namespace.
using System;
using System.Collections.Generic;
using System.Data;
using System.IO;
using System.Linq;
using System.Text;
using System.Xml;

namespace CatalogueServer
{
    abstract class Reply
    {
        const string Xsi = "http://www.w3.org/2001/XMLSchema-instance";

        public static Reply Of(DataSet data) { return new DataReply { Data = data }; }
        public static Reply Of(params DataTable[] tables) { return new DataReply { Data = Set(tables) }; }
        public static Reply Text(string text) { return new TextReply { Value = text ?? "" }; }
        public static Reply Node(XmlElement node) { return new NodeReply { Value = node }; }
        public static Reply Rpc(int result, params string[] outs) { return new RpcReply { Result = result, Outs = outs }; }
        public static readonly Reply Done = new UpdateReply();
        public static readonly Reply None = new VoidReply();

        // Tables without a name are called AC, AC1, AC2.. as DataAdapter.Fill(ds, "AC") names them.
        public static DataSet Set(params DataTable[] tables)
        {
            var ds = new DataSet("NewDataSet");
            foreach (DataTable t in tables)
            {
                if (t.TableName == "") t.TableName = ds.Tables.Count == 0 ? "AC" : "AC" + ds.Tables.Count;
                ds.Tables.Add(t);
            }
            return ds;
        }

        // A table of "^"-joined lines in one column, the shape most callers split with field().
        public static DataTable Lines(IEnumerable<string> lines)
        {
            var t = new DataTable();
            t.Columns.Add("Column1");
            foreach (string line in lines) t.Rows.Add(line);
            return t;
        }

        // A table with named columns; "Name:double" (or int, bool) gives a typed column.
        public static DataTable Table(string columns, IEnumerable<object[]> rows)
        {
            var t = new DataTable();
            foreach (string spec in columns.Split(','))
            {
                string[] p = spec.Split(':');
                Type type = p.Length < 2 ? typeof(string) : p[1] == "double" ? typeof(double) : p[1] == "int" ? typeof(int) : typeof(bool);
                t.Columns.Add(p[0].Trim(), type);
            }
            foreach (object[] r in rows)
                t.Rows.Add(r.Select((v, i) => v == null || (v is string && (string)v == "" && t.Columns[i].DataType != typeof(string))
                    ? DBNull.Value : Convert.ChangeType(v, t.Columns[i].DataType, System.Globalization.CultureInfo.InvariantCulture)).ToArray());
            return t;
        }

        public string Write(Call call, out string contentType)
        {
            contentType = "text/xml; charset=utf-8";
            var text = new StringWriter();
            var w = XmlWriter.Create(text, new XmlWriterSettings { Encoding = Encoding.UTF8, Indent = false });
            w.WriteStartDocument();
            if (call.Soap && this is RpcReply)
            {
                // SOAP RPC/encoded: the return value, then the ByRef arguments, each typed.
                w.WriteStartElement("soap", "Envelope", "http://schemas.xmlsoap.org/soap/envelope/");
                w.WriteAttributeString("xmlns", "xsi", null, Xsi);
                w.WriteAttributeString("xmlns", "xsd", null, "http://www.w3.org/2001/XMLSchema");
                w.WriteStartElement("soap", "Body", "http://schemas.xmlsoap.org/soap/envelope/");
                w.WriteAttributeString("soap", "encodingStyle", "http://schemas.xmlsoap.org/soap/envelope/", "http://schemas.xmlsoap.org/soap/encoding/");
                w.WriteStartElement("q1", call.Op + "Response", call.Ns);
                Inner(w, call);
                w.WriteEndElement();
                w.WriteEndElement();
                w.WriteEndElement();
            }
            else if (call.Soap)
            {
                w.WriteStartElement("soap", "Envelope", "http://schemas.xmlsoap.org/soap/envelope/");
                w.WriteAttributeString("xmlns", "xsi", null, Xsi);
                w.WriteAttributeString("xmlns", "xsd", null, "http://www.w3.org/2001/XMLSchema");
                w.WriteStartElement("soap", "Body", "http://schemas.xmlsoap.org/soap/envelope/");
                w.WriteStartElement(call.Op + "Response", call.Ns);
                if (!(this is UpdateReply) && !(this is VoidReply))
                {
                    w.WriteStartElement(call.Op + "Result", call.Ns);
                    Inner(w, call);
                    w.WriteEndElement();
                }
                w.WriteEndElement();
                w.WriteEndElement();
                w.WriteEndElement();
            }
            else Root(w, call);
            w.WriteEndDocument();
            w.Flush();
            // StringWriter reports UTF-16; the bytes sent are UTF-8, so the declaration says so.
            return text.ToString().Replace("encoding=\"utf-16\"", "encoding=\"utf-8\"");
        }

        protected abstract void Inner(XmlWriter w, Call call);
        protected abstract void Root(XmlWriter w, Call call);

        class DataReply : Reply
        {
            public DataSet Data;
            protected override void Inner(XmlWriter w, Call call)
            {
                Data.AcceptChanges();
                Data.WriteXmlSchema(w);
                Data.WriteXml(w, XmlWriteMode.DiffGram);
            }
            protected override void Root(XmlWriter w, Call call)
            {
                w.WriteStartElement("DataSet", call.Ns);
                Inner(w, call);
                w.WriteEndElement();
            }
        }

        class TextReply : Reply
        {
            public string Value;
            protected override void Inner(XmlWriter w, Call call) { w.WriteString(Value); }
            protected override void Root(XmlWriter w, Call call) { w.WriteElementString("string", call.Ns, Value); }
        }

        class NodeReply : Reply
        {
            public XmlElement Value;
            protected override void Inner(XmlWriter w, Call call) { Value.WriteTo(w); }
            protected override void Root(XmlWriter w, Call call) { Value.WriteTo(w); }
        }

        // DalnoRenResponse: the callers only look for "<Updated>true</Updated>" in the text. Over SOAP
        // the result element is left out (the type is abstract and the program ignores it).
        class UpdateReply : Reply
        {
            protected override void Inner(XmlWriter w, Call call) { }
            protected override void Root(XmlWriter w, Call call)
            {
                w.WriteStartElement("DalnoRenResponse", call.Ns);
                w.WriteAttributeString("xmlns", "xsi", null, Xsi);
                w.WriteAttributeString("type", Xsi, "UpdatePrefResponseStructure");
                w.WriteAttributeString("Success", "true");
                w.WriteAttributeString("TimeStamp", DateTime.Now.ToString("s"));
                w.WriteElementString("Updated", call.Ns, "true");
                w.WriteElementString("Description", call.Ns, "");
                w.WriteEndElement();
            }
        }

        class RpcReply : Reply
        {
            public int Result;
            public string[] Outs;
            protected override void Inner(XmlWriter w, Call call)
            {
                w.WriteStartElement("return");
                w.WriteAttributeString("type", Xsi, "xsd:byte");
                w.WriteString(Result.ToString());
                w.WriteEndElement();
                for (int i = 0; i + 1 < Outs.Length; i += 2)
                {
                    w.WriteStartElement(Outs[i]);
                    w.WriteAttributeString("type", Xsi, "xsd:string");
                    w.WriteString(Outs[i + 1]);
                    w.WriteEndElement();
                }
            }
            protected override void Root(XmlWriter w, Call call) { w.WriteElementString("byte", call.Ns, Result.ToString()); }
        }

        class VoidReply : Reply
        {
            protected override void Inner(XmlWriter w, Call call) { }
            protected override void Root(XmlWriter w, Call call) { w.WriteElementString("string", call.Ns, ""); }
        }
    }
}
