// Stands in for the storefront's import web service, the SOAP 1.1 endpoint that dataSync's proxy
// (001_dataSync/src/ADN/Reference.vb, DoItUsernamePwd) posts to. It checks the user name and
// password it was started with, runs the SQL of each <Query> in the request against the storefront
// catalog (through System.Data.SqlClient, here the SQL Server stand-in) and answers the rows as XML
// in the shape Form1.Shipping.vb's reader takes: one element per row, named by the query's RowName, with
// one lower-case child per column in SELECT order.
using System;
using System.Data.SqlClient;
using System.Globalization;
using System.IO;
using System.Net;
using System.Text;
using System.Threading;
using System.Xml;

namespace Storefront
{
    /// <summary>
    /// Answers SOAP 1.1 POSTs for DoItUsernamePwd. Handle parses the envelope and compares the two
    /// credential arguments with those given at construction. It then passes the request XML to
    /// Run, which executes each Query's SQL over one SqlConnection and writes the rows as XML.
    /// Reply wraps that text, or the message of any exception caught on the way, in a response
    /// envelope or a SOAP fault.
    /// </summary>
    public class ImportService : Stubs.HttpStandIn
    {
        const string SoapNs = "http://schemas.xmlsoap.org/soap/envelope/";
        readonly string conn, user, password;

        public ImportService(int port, string conn, string user, string password) : base(port)
        {
            this.conn = conn;
            this.user = user;
            this.password = password;
        }

        public string Url { get { return "http://127.0.0.1:" + port + "/ipx.asmx"; } }

        protected override void Handle(HttpListenerContext ctx)
        {
            try
            {
                if (ctx.Request.HttpMethod != "POST")
                {
                    ctx.Response.StatusCode = 405;
                    ctx.Response.Close();
                    return;
                }
                var env = new XmlDocument { XmlResolver = null };
                string op = null, ns = "", result = null, fault = null, code = "soap:Client";
                try
                {
                    env.Load(ctx.Request.InputStream);
                    XmlElement body = null;
                    foreach (XmlNode n in env.DocumentElement.ChildNodes)
                        if (n is XmlElement && n.LocalName == "Body" && n.NamespaceURI == SoapNs) body = (XmlElement)n;
                    XmlElement call = null;
                    if (body != null)
                        foreach (XmlNode n in body.ChildNodes)
                            if (n is XmlElement) { call = (XmlElement)n; break; }
                    if (call == null) throw new ArgumentException("The request holds no SOAP 1.1 body.");
                    op = call.LocalName;
                    ns = call.NamespaceURI;
                    if (op != "DoItUsernamePwd") throw new ArgumentException("Unknown operation: " + op);
                    if (Arg(call, "AuthenticationEMail") != user || Arg(call, "AuthenticationPassword") != password)
                        throw new UnauthorizedAccessException("Invalid user name or password.");
                    code = "soap:Server";
                    result = Run(Arg(call, "XmlInputRequestString"));
                }
                catch (Exception ex)
                {
                    fault = ex.Message;
                }
                Reply(ctx.Response, op, ns, result, fault, code);
            }
            catch (Exception)
            {
                try { ctx.Response.Abort(); } catch (Exception) { }
            }
        }

        static string Arg(XmlElement call, string name)
        {
            foreach (XmlNode n in call.ChildNodes)
                if (n is XmlElement && n.LocalName == name) return n.InnerText;
            return null;
        }

        // Runs every <Query> of the request and answers under the request's own root element:
        // <Root><Query Name="..."><row><column>value</column>...</row>...</Query>...</Root>.
        // A statement that returns no result set (UPDATE) answers an empty <Query>.
        string Run(string request)
        {
            var req = new XmlDocument { XmlResolver = null };
            req.LoadXml(request);
            var sb = new StringBuilder();
            using (var w = XmlWriter.Create(sb, new XmlWriterSettings { OmitXmlDeclaration = true }))
            using (var db = new SqlConnection(conn))
            {
                db.Open();
                w.WriteStartElement(req.DocumentElement.Name);
                foreach (XmlNode q in req.DocumentElement.ChildNodes)
                {
                    if (!(q is XmlElement) || q.Name != "Query") continue;
                    var query = (XmlElement)q;
                    string rowName = query.GetAttribute("RowName");
                    if (rowName == "") rowName = "row";
                    var sql = query["SQL"];
                    w.WriteStartElement("Query");
                    w.WriteAttributeString("Name", query.GetAttribute("Name"));
                    using (var cmd = new SqlCommand(sql == null ? "" : sql.InnerText, db))
                    using (var rd = cmd.ExecuteReader())
                    {
                        do
                        {
                            while (rd.Read())
                            {
                                w.WriteStartElement(rowName);
                                for (int i = 0; i < rd.FieldCount; i++)
                                {
                                    string col = rd.GetName(i).ToLowerInvariant();
                                    w.WriteStartElement(col == "" ? "column" + (i + 1) : XmlConvert.EncodeLocalName(col));
                                    if (!rd.IsDBNull(i)) w.WriteString(Text(rd.GetValue(i)));
                                    w.WriteEndElement();
                                }
                                w.WriteEndElement();
                            }
                        } while (rd.NextResult());
                    }
                    w.WriteEndElement();
                }
                w.WriteEndElement();
            }
            return sb.ToString();
        }

        static string Text(object v)
        {
            if (v is DateTime) return XmlConvert.ToString((DateTime)v, XmlDateTimeSerializationMode.Unspecified);
            if (v is bool) return (bool)v ? "1" : "0";
            if (v is byte[]) return Convert.ToBase64String((byte[])v);
            return Convert.ToString(v, CultureInfo.InvariantCulture);
        }

        // The proxy's wrapped literal form: <opResponse xmlns=ns><opResult>text</opResult></opResponse>,
        // or a SOAP 1.1 fault with HTTP 500, which the proxy raises as SoapException.
        static void Reply(HttpListenerResponse resp, string op, string ns, string result, string fault, string code)
        {
            var ms = new MemoryStream();
            using (var w = XmlWriter.Create(ms, new XmlWriterSettings { Encoding = new UTF8Encoding(false) }))
            {
                w.WriteStartDocument();
                w.WriteStartElement("soap", "Envelope", SoapNs);
                w.WriteStartElement("soap", "Body", SoapNs);
                if (fault == null)
                {
                    w.WriteStartElement(op + "Response", ns);
                    w.WriteElementString(op + "Result", ns, result);
                    w.WriteEndElement();
                }
                else
                {
                    w.WriteStartElement("soap", "Fault", SoapNs);
                    w.WriteElementString("faultcode", code);
                    w.WriteElementString("faultstring", fault);
                    w.WriteEndElement();
                }
                w.WriteEndElement();
                w.WriteEndElement();
            }
            resp.StatusCode = fault == null ? 200 : 500;
            resp.ContentType = "text/xml; charset=utf-8";
            byte[] bytes = ms.ToArray();
            resp.ContentLength64 = bytes.Length;
            resp.OutputStream.Write(bytes, 0, bytes.Length);
            resp.Close();
        }
    }
}
