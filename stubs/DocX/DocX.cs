// Stands in for the DocX library (namespace Novacode): loads, edits and saves .docx files for real, with the members Shared calls.
using System;
using System.Collections.Generic;
using System.IO;
using System.IO.Compression;
using System.Linq;
using System.Text;
using System.Text.RegularExpressions;
using System.Xml.Linq;

namespace Novacode
{
    public enum ContainerType { None, TOC, Section, Cell, Table, Header, Footer, Paragraph, Body }

    internal static class W
    {
        public static readonly XNamespace w = "http://schemas.openxmlformats.org/wordprocessingml/2006/main";
        public static readonly XNamespace r = "http://schemas.openxmlformats.org/officeDocument/2006/relationships";
        public static readonly XNamespace rel = "http://schemas.openxmlformats.org/package/2006/relationships";
        public static readonly XNamespace ct = "http://schemas.openxmlformats.org/package/2006/content-types";
        public static readonly XNamespace wp = "http://schemas.openxmlformats.org/drawingml/2006/wordprocessingDrawing";
        public static readonly XNamespace a = "http://schemas.openxmlformats.org/drawingml/2006/main";
        public static readonly XNamespace pic = "http://schemas.openxmlformats.org/drawingml/2006/picture";
        public const string ImageRel = "http://schemas.openxmlformats.org/officeDocument/2006/relationships/image";

        /// <summary>Indexes of every match of the literal text in s.</summary>
        public static List<int> Find(string s, string find, RegexOptions options)
        {
            return Regex.Matches(s, Regex.Escape(find), options).Cast<Match>().Select(m => m.Index).ToList();
        }
    }

    /// <summary>A .docx document held in memory; nothing is written until SaveAs.</summary>
    public class DocX : IDisposable
    {
        private readonly Dictionary<string, byte[]> parts = new Dictionary<string, byte[]>(StringComparer.OrdinalIgnoreCase);
        private readonly XDocument doc, rels, types;
        private int nextId = 1;

        private DocX(Stream stream)
        {
            using (var zip = new ZipArchive(stream, ZipArchiveMode.Read))
                foreach (var e in zip.Entries)
                    using (var s = e.Open()) using (var ms = new MemoryStream()) { s.CopyTo(ms); parts[e.FullName] = ms.ToArray(); }
            doc = Xml("word/document.xml");
            rels = parts.ContainsKey("word/_rels/document.xml.rels") ? Xml("word/_rels/document.xml.rels") : new XDocument(new XElement(W.rel + "Relationships"));
            types = Xml("[Content_Types].xml");
        }

        private XDocument Xml(string name) { using (var ms = new MemoryStream(parts[name])) return XDocument.Load(ms); }

        public static DocX Load(string filename) { return new DocX(new MemoryStream(File.ReadAllBytes(filename))); }
        public static DocX Load(Stream stream) { var ms = new MemoryStream(); stream.CopyTo(ms); ms.Position = 0; return new DocX(ms); }

        internal XElement Body { get { return doc.Root.Element(W.w + "body"); } }

        public List<Paragraph> Paragraphs { get { return Body.Descendants(W.w + "p").Select(p => new Paragraph(this, p)).ToList(); } }
        public List<Table> Tables { get { return Body.Descendants(W.w + "tbl").Select(t => new Table(this, t)).ToList(); } }
        public string Text { get { return string.Join("\n", Paragraphs.Select(p => p.Text)); } }

        public List<int> FindAll(string str, RegexOptions options = RegexOptions.None) { return Paragraphs.SelectMany(p => p.FindAll(str, options)).ToList(); }

        /// <summary>
        /// The trackChanges flag is ignored throughout this stub: text is changed in place, with no
        /// tracked insertion or deletion as DocX records when the flag is set.
        /// </summary>
        public void ReplaceText(string searchValue, string newValue, bool trackChanges = false, RegexOptions options = RegexOptions.None)
        {
            foreach (var p in Paragraphs) p.ReplaceText(searchValue, newValue, trackChanges, options);
        }

        private void AddAtEnd(XElement e)
        {
            var last = Body.Elements().LastOrDefault();
            if (last != null && last.Name == W.w + "sectPr") last.AddBeforeSelf(e); else Body.Add(e);
        }

        /// <summary>Appends a paragraph with the text; tabs become tab characters and line feeds breaks.</summary>
        public Paragraph InsertParagraph(string text)
        {
            var run = new XElement(W.w + "r");
            var sb = new StringBuilder();
            Action flush = () => { if (sb.Length > 0) { run.Add(Paragraph.T(sb.ToString())); sb.Length = 0; } };
            foreach (char c in text ?? "")
            {
                if (c == '\t') { flush(); run.Add(new XElement(W.w + "tab")); }
                else if (c == '\n') { flush(); run.Add(new XElement(W.w + "br")); }
                else if (c != '\r') sb.Append(c);
            }
            flush();
            var p = new XElement(W.w + "p", run);
            AddAtEnd(p);
            return new Paragraph(this, p);
        }

        /// <summary>Ends the current section; what follows starts on a new page.</summary>
        public void InsertSectionPageBreak()
        {
            var sect = Body.Element(W.w + "sectPr");
            var copy = sect != null ? new XElement(sect) : new XElement(W.w + "sectPr");
            copy.Elements(W.w + "type").Remove();
            copy.AddFirst(new XElement(W.w + "type", new XAttribute(W.w + "val", "nextPage")));
            AddAtEnd(new XElement(W.w + "p", new XElement(W.w + "pPr", copy)));
        }

        /// <summary>Appends the other document's body, bringing its images along.</summary>
        public void InsertDocument(DocX remoteDocument)
        {
            // Only body elements and the images they embed are copied. The other document's
            // styles, numbering and remaining parts are not merged, unlike DocX, which brings them
            // over.
            foreach (var e in remoteDocument.Body.Elements().Where(e => e.Name != W.w + "sectPr"))
            {
                var copy = new XElement(e);
                foreach (var blip in copy.Descendants(W.a + "blip").Where(b => b.Attribute(W.r + "embed") != null))
                {
                    var target = remoteDocument.ImageTarget(blip.Attribute(W.r + "embed").Value);
                    if (target != null) blip.SetAttributeValue(W.r + "embed", AddImagePart(remoteDocument.parts["word/" + target], Path.GetExtension(target).TrimStart('.')));
                }
                foreach (var pr in copy.Descendants(W.wp + "docPr")) pr.SetAttributeValue("id", NextDrawingId());
                AddAtEnd(copy);
            }
        }

        private string ImageTarget(string id)
        {
            var rel = rels.Root.Elements(W.rel + "Relationship").FirstOrDefault(x => (string)x.Attribute("Id") == id);
            return rel == null ? null : ((string)rel.Attribute("Target")).TrimStart('/').Replace("word/", "");
        }

        public Image AddImage(Stream stream)
        {
            var ms = new MemoryStream();
            stream.CopyTo(ms);
            var data = ms.ToArray();
            int w, h;
            string ext = Image.Sniff(data, out w, out h);
            return new Image(this, AddImagePart(data, ext), w, h);
        }

        private string AddImagePart(byte[] data, string ext)
        {
            int n = 1;
            while (parts.ContainsKey("word/media/image" + n + "." + ext)) n++;
            string target = "media/image" + n + "." + ext;
            parts["word/" + target] = data;
            string id;
            int k = 1;
            var ids = new HashSet<string>(rels.Root.Elements(W.rel + "Relationship").Select(x => (string)x.Attribute("Id")));
            do id = "rIdImg" + k++; while (ids.Contains(id));
            rels.Root.Add(new XElement(W.rel + "Relationship", new XAttribute("Id", id), new XAttribute("Type", W.ImageRel), new XAttribute("Target", target)));
            if (!types.Root.Elements(W.ct + "Default").Any(d => string.Equals((string)d.Attribute("Extension"), ext, StringComparison.OrdinalIgnoreCase)))
                types.Root.AddFirst(new XElement(W.ct + "Default", new XAttribute("Extension", ext), new XAttribute("ContentType", ext == "jpg" ? "image/jpeg" : "image/" + ext)));
            return id;
        }

        internal int NextDrawingId()
        {
            if (nextId == 1)
                nextId = 1 + doc.Descendants(W.wp + "docPr").Select(d => { int i; int.TryParse((string)d.Attribute("id"), out i); return i; }).DefaultIfEmpty(0).Max();
            return nextId++;
        }

        public void SaveAs(string filename)
        {
            parts["word/document.xml"] = Bytes(doc);
            parts["word/_rels/document.xml.rels"] = Bytes(rels);
            parts["[Content_Types].xml"] = Bytes(types);
            using (var fs = new FileStream(filename, FileMode.Create))
            using (var zip = new ZipArchive(fs, ZipArchiveMode.Create))
                foreach (var kv in parts)
                    using (var s = zip.CreateEntry(kv.Key).Open()) s.Write(kv.Value, 0, kv.Value.Length);
        }

        private static byte[] Bytes(XDocument x)
        {
            using (var ms = new MemoryStream()) { x.Save(ms); return ms.ToArray(); }
        }

        /// <summary>
        /// Dispose does nothing, because every part is already held in memory and there is no open
        /// package to close as DocX does.
        /// </summary>
        public void Dispose() { }
    }

    /// <summary>An image part added to a document.</summary>
    public class Image
    {
        private readonly DocX document;
        private readonly int width, height;
        internal Image(DocX document, string id, int width, int height) { this.document = document; Id = id; this.width = width; this.height = height; }
        public string Id { get; private set; }
        public Picture CreatePicture() { return new Picture(document, Id, width, height); }

        /// <summary>Returns the file extension for PNG, JPEG, GIF or BMP data and reads its pixel size.</summary>
        internal static string Sniff(byte[] d, out int w, out int h)
        {
            w = h = 200;
            if (d.Length > 24 && d[0] == 0x89 && d[1] == 'P') { w = Be(d, 16); h = Be(d, 20); return "png"; }
            if (d.Length > 10 && d[0] == 'G' && d[1] == 'I') { w = d[6] | d[7] << 8; h = d[8] | d[9] << 8; return "gif"; }
            if (d.Length > 26 && d[0] == 'B' && d[1] == 'M') { w = BitConverter.ToInt32(d, 18); h = Math.Abs(BitConverter.ToInt32(d, 22)); return "bmp"; }
            if (d.Length > 4 && d[0] == 0xFF && d[1] == 0xD8)
            {
                for (int i = 2; i + 9 < d.Length;)
                {
                    if (d[i] != 0xFF) { i++; continue; }
                    byte m = d[i + 1];
                    if (m >= 0xC0 && m <= 0xCF && m != 0xC4 && m != 0xC8 && m != 0xCC) { h = d[i + 5] << 8 | d[i + 6]; w = d[i + 7] << 8 | d[i + 8]; break; }
                    i += 2 + (d[i + 2] << 8 | d[i + 3]);
                }
                return "jpeg";
            }
            return "png";
        }

        private static int Be(byte[] d, int i) { return d[i] << 24 | d[i + 1] << 16 | d[i + 2] << 8 | d[i + 3]; }
    }

    /// <summary>A placement of an image; Width and Height are in pixels.</summary>
    public class Picture
    {
        private readonly DocX document;
        internal Picture(DocX document, string id, int width, int height) { this.document = document; Id = id; Width = width; Height = height; }
        public string Id { get; private set; }
        public int Width { get; set; }
        public int Height { get; set; }

        internal XElement NewRun()
        {
            long cx = Width * 9525L, cy = Height * 9525L;
            int n = document.NextDrawingId();
            XNamespace w = W.w, wp = W.wp, a = W.a, pic = W.pic, r = W.r;
            return new XElement(w + "r", new XElement(w + "drawing",
                new XElement(wp + "inline", new XAttribute("distT", 0), new XAttribute("distB", 0), new XAttribute("distL", 0), new XAttribute("distR", 0),
                    new XElement(wp + "extent", new XAttribute("cx", cx), new XAttribute("cy", cy)),
                    new XElement(wp + "docPr", new XAttribute("id", n), new XAttribute("name", "Picture " + n)),
                    new XElement(a + "graphic", new XAttribute(XNamespace.Xmlns + "a", a),
                        new XElement(a + "graphicData", new XAttribute("uri", pic.NamespaceName),
                            new XElement(pic + "pic", new XAttribute(XNamespace.Xmlns + "pic", pic),
                                new XElement(pic + "nvPicPr", new XElement(pic + "cNvPr", new XAttribute("id", 0), new XAttribute("name", Id)), new XElement(pic + "cNvPicPr")),
                                new XElement(pic + "blipFill", new XElement(a + "blip", new XAttribute(r + "embed", Id)), new XElement(a + "stretch", new XElement(a + "fillRect"))),
                                new XElement(pic + "spPr",
                                    new XElement(a + "xfrm", new XElement(a + "off", new XAttribute("x", 0), new XAttribute("y", 0)), new XElement(a + "ext", new XAttribute("cx", cx), new XAttribute("cy", cy))),
                                    new XElement(a + "prstGeom", new XAttribute("prst", "rect"), new XElement(a + "avLst")))))))));
        }
    }

    /// <summary>A w:p element. Text positions count each character, tab and line break once.</summary>
    public class Paragraph
    {
        private readonly DocX document;
        internal Paragraph(DocX document, XElement xml) { this.document = document; Xml = xml; }
        public XElement Xml { get; private set; }

        public ContainerType ParentContainer
        {
            get { return Xml.Ancestors(W.w + "tc").Any() ? ContainerType.Cell : ContainerType.Body; }
        }

        internal static XElement T(string s) { return new XElement(W.w + "t", new XAttribute(XNamespace.Xml + "space", "preserve"), s); }

        // The text-bearing elements of this paragraph (not of nested ones) in order, with their text.
        private List<Tuple<XElement, string>> Atoms()
        {
            var list = new List<Tuple<XElement, string>>();
            foreach (var e in Xml.Descendants())
            {
                if (e.Parent == null || e.Parent.Name != W.w + "r" || e.Ancestors(W.w + "p").First() != Xml) continue;
                if (e.Name == W.w + "t") list.Add(Tuple.Create(e, e.Value));
                else if (e.Name == W.w + "tab") list.Add(Tuple.Create(e, "\t"));
                else if (e.Name == W.w + "br" || e.Name == W.w + "cr") list.Add(Tuple.Create(e, "\n"));
            }
            return list;
        }

        public string Text { get { return string.Concat(Atoms().Select(t => t.Item2)); } }

        public List<int> FindAll(string str, RegexOptions options = RegexOptions.None) { return W.Find(Text, str, options); }

        public void ReplaceText(string searchValue, string newValue, bool trackChanges = false, RegexOptions options = RegexOptions.None)
        {
            var hits = FindAll(searchValue, options);
            for (int i = hits.Count - 1; i >= 0; i--)
            {
                RemoveText(hits[i], searchValue.Length, trackChanges);
                InsertText(hits[i], newValue ?? "");
            }
        }

        /// <summary>
        /// The trackChanges flag has no effect here either: the text is cut from its elements
        /// directly.
        /// </summary>
        public void RemoveText(int index, int count, bool trackChanges = false)
        {
            int pos = 0, end = index + count;
            foreach (var at in Atoms())
            {
                int s = pos, e = pos + at.Item2.Length;
                pos = e;
                if (e <= index || s >= end) continue;
                if (at.Item1.Name != W.w + "t") { at.Item1.Remove(); continue; }
                int from = Math.Max(index, s) - s, to = Math.Min(end, e) - s;
                at.Item1.Value = at.Item2.Remove(from, to - from);
                at.Item1.SetAttributeValue(XNamespace.Xml + "space", "preserve");
            }
        }

        private void InsertText(int index, string text)
        {
            if (text.Length == 0) return;
            int pos = 0;
            foreach (var at in Atoms())
            {
                int s = pos, e = pos + at.Item2.Length;
                pos = e;
                if (at.Item1.Name == W.w + "t" && s <= index && index <= e)
                {
                    at.Item1.Value = at.Item2.Insert(index - s, text);
                    at.Item1.SetAttributeValue(XNamespace.Xml + "space", "preserve");
                    return;
                }
                if (at.Item1.Name != W.w + "t" && index == s) { at.Item1.AddBeforeSelf(T(text)); return; }
            }
            var run = Xml.Elements(W.w + "r").LastOrDefault();
            if (run == null) { run = new XElement(W.w + "r"); Xml.Add(run); }
            run.Add(T(text));
        }

        /// <summary>Inserts the picture at the text position; 0 puts it first.</summary>
        public Paragraph InsertPicture(Picture picture, int index = 0)
        {
            var run = picture.NewRun();
            if (index <= 0)
            {
                var pPr = Xml.Element(W.w + "pPr");
                if (pPr != null) pPr.AddAfterSelf(run); else Xml.AddFirst(run);
                return this;
            }
            int pos = 0;
            foreach (var at in Atoms())
            {
                int s = pos, e = pos + at.Item2.Length;
                pos = e;
                if (index > e) continue;
                var owner = at.Item1.Parent;
                if (index == e) { SplitRunAfter(owner, at.Item1).AddBeforeSelf(run); return this; }
                // split the text element at the position
                int off = index - s;
                var tail = T(at.Item2.Substring(off));
                at.Item1.Value = at.Item2.Substring(0, off);
                at.Item1.AddAfterSelf(tail);
                SplitRunAfter(owner, at.Item1).AddBeforeSelf(run);
                return this;
            }
            Xml.Add(run);
            return this;
        }

        // Moves everything after child into a new run (same properties) placed after owner; returns that run.
        private static XElement SplitRunAfter(XElement owner, XElement child)
        {
            var rest = child.ElementsAfterSelf().ToList();
            var second = new XElement(W.w + "r");
            var rPr = owner.Element(W.w + "rPr");
            if (rPr != null) second.Add(new XElement(rPr));
            foreach (var x in rest) { x.Remove(); second.Add(x); }
            owner.AddAfterSelf(second);
            return second;
        }

        public Paragraph InsertParagraphAfterSelf(Paragraph p)
        {
            var copy = new XElement(p.Xml);
            Xml.AddAfterSelf(copy);
            return new Paragraph(document, copy);
        }

        /// <summary>
        /// The trackChanges flag is ignored and the element is removed outright, where DocX would
        /// record a tracked deletion.
        /// </summary>
        public void Remove(bool trackChanges) { Xml.Remove(); }
    }

    public class Table
    {
        private readonly DocX document;
        internal Table(DocX document, XElement xml) { this.document = document; Xml = xml; }
        public XElement Xml { get; private set; }
        public List<Row> Rows { get { return Xml.Elements(W.w + "tr").Select(r => new Row(document, r)).ToList(); } }

        /// <summary>Inserts a copy of the row so that it becomes row number index.</summary>
        public Row InsertRow(Row row, int index)
        {
            var copy = new XElement(row.Xml);
            var rows = Xml.Elements(W.w + "tr").ToList();
            if (index < 0 || index > rows.Count) throw new IndexOutOfRangeException();
            if (index == rows.Count) { if (rows.Count > 0) rows[rows.Count - 1].AddAfterSelf(copy); else Xml.Add(copy); }
            else rows[index].AddBeforeSelf(copy);
            return new Row(document, copy);
        }
    }

    public class Row
    {
        private readonly DocX document;
        internal Row(DocX document, XElement xml) { this.document = document; Xml = xml; }
        public XElement Xml { get; private set; }
        public List<Cell> Cells { get { return Xml.Elements(W.w + "tc").Select(c => new Cell(document, c)).ToList(); } }
        private IEnumerable<Paragraph> Paragraphs { get { return Xml.Descendants(W.w + "p").Select(p => new Paragraph(document, p)); } }

        /// <summary>Height in pixels (a fifteenth of the stored twips); NaN when the row sets none.</summary>
        public double Height
        {
            get
            {
                var h = Xml.Elements(W.w + "trPr").Elements(W.w + "trHeight").FirstOrDefault();
                return h == null ? double.NaN : double.Parse((string)h.Attribute(W.w + "val")) / 15.0;
            }
            set
            {
                if (double.IsNaN(value)) return;
                var trPr = Xml.Element(W.w + "trPr");
                if (trPr == null) { trPr = new XElement(W.w + "trPr"); Xml.AddFirst(trPr); }
                trPr.Elements(W.w + "trHeight").Remove();
                trPr.Add(new XElement(W.w + "trHeight", new XAttribute(W.w + "val", (int)Math.Round(value * 15))));
            }
        }

        public List<int> FindAll(string str, RegexOptions options = RegexOptions.None) { return Paragraphs.SelectMany(p => p.FindAll(str, options)).ToList(); }

        public void ReplaceText(string searchValue, string newValue, bool trackChanges = false, RegexOptions options = RegexOptions.None)
        {
            foreach (var p in Paragraphs) p.ReplaceText(searchValue, newValue, trackChanges, options);
        }

        public void Remove() { Xml.Remove(); }
    }

    public class Cell
    {
        private readonly DocX document;
        internal Cell(DocX document, XElement xml) { this.document = document; Xml = xml; }
        public XElement Xml { get; private set; }
        public List<Paragraph> Paragraphs { get { return Xml.Elements(W.w + "p").Select(p => new Paragraph(document, p)).ToList(); } }

        /// <summary>Width in pixels for a width given in twips; NaN otherwise.</summary>
        public double Width
        {
            get
            {
                var tcW = Xml.Elements(W.w + "tcPr").Elements(W.w + "tcW").FirstOrDefault();
                if (tcW == null) return double.NaN;
                var type = (string)tcW.Attribute(W.w + "type");
                if (type != null && type != "dxa") return double.NaN;
                return double.Parse((string)tcW.Attribute(W.w + "w")) / 15.0;
            }
        }
    }
}
