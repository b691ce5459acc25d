// Stands in for the Evernote Cloud SDK for Windows (EvernoteSDK): a plain stand-in that keeps the notes it is sent under a
// local folder (environment variable STUB_EVERNOTE_DIR, else <temp>/dalreVex-stubs/evernote), one sub-folder per notebook.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Security.Cryptography;
using System.Text;

namespace EvernoteSDK
{
    public class ENNotebook
    {
        internal ENNotebook(string name) { Name = name; }
        public string Name { get; private set; }
    }

    public class ENNoteContent
    {
        internal ENNoteContent(string enml) { Enml = enml; }
        internal string Enml { get; private set; }
    }

    public class ENResource
    {
        public byte[] Data { get; set; }
        public string MimeType { get; set; }
        public string Filename { get; set; }
        /// <summary>The MD5 hash of Data, as en-media elements name it.</summary>
        public byte[] DataHash { get { using (var md5 = MD5.Create()) return md5.ComputeHash(Data ?? new byte[0]); } }
    }

    public class ENNote
    {
        public ENNote() { Resources = new List<ENResource>(); }
        public string Title { get; set; }
        public ENNoteContent Content { get; set; }
        public List<ENResource> Resources { get; set; }
    }

    public class ENNoteRef
    {
        internal ENNoteRef(string guid) { Guid = guid; }
        public string Guid { get; private set; }
    }

    /// <summary>The account's session. Notebooks are the sub-folders of the store; "Default" always exists.</summary>
    public class ENSession
    {
        internal const string DefaultNotebook = "Default";
        private static ENSession shared;
        internal string ConsumerKey, ConsumerSecret;
        internal readonly string Root;

        internal ENSession()
        {
            string root = Environment.GetEnvironmentVariable("STUB_EVERNOTE_DIR");
            if (string.IsNullOrEmpty(root)) root = Path.Combine(Path.GetTempPath(), "dalreVex-stubs", "evernote");
            Root = root;
            Directory.CreateDirectory(Path.Combine(Root, DefaultNotebook));
        }

        public static ENSession SharedSession { get { return shared ?? (shared = new Advanced.ENSessionAdvanced()); } }

        /// <summary>
        /// Here a session counts as authenticated as soon as a consumer key is set; the SDK reports
        /// true only after the user has signed in through its authentication flow.
        /// </summary>
        public bool IsAuthenticated { get { return !string.IsNullOrEmpty(ConsumerKey); } }

        public List<ENNotebook> ListNotebooks()
        {
            return Directory.GetDirectories(Root).OrderBy(d => d, StringComparer.Ordinal).Select(d => new ENNotebook(Path.GetFileName(d))).ToList();
        }

        /// <summary>Writes the note's ENML and resources to a new folder in the notebook (the default one when null).</summary>
        public ENNoteRef UploadNote(ENNote note, ENNotebook notebook)
        {
            if (note == null || note.Content == null) throw new ArgumentException("A note needs content.");
            string guid = Guid.NewGuid().ToString();
            string title = string.IsNullOrEmpty(note.Title) ? "Untitled Note" : note.Title;
            string safe = new string(title.Select(c => Path.GetInvalidFileNameChars().Contains(c) ? '_' : c).ToArray());
            string dir = Path.Combine(Root, notebook == null ? DefaultNotebook : notebook.Name, safe + " " + guid.Substring(0, 8));
            Directory.CreateDirectory(dir);
            File.WriteAllText(Path.Combine(dir, "content.enml"), note.Content.Enml, Encoding.UTF8);
            File.WriteAllText(Path.Combine(dir, "title.txt"), title, Encoding.UTF8);
            foreach (var r in note.Resources)
            {
                string name = BitConverter.ToString(r.DataHash).Replace("-", "").ToLowerInvariant() + "_" + Path.GetFileName(r.Filename ?? "resource");
                File.WriteAllBytes(Path.Combine(dir, name), r.Data ?? new byte[0]);
            }
            return new ENNoteRef(guid);
        }
    }
}

namespace EvernoteSDK.Advanced
{
    public class ENSessionAdvanced : ENSession
    {
        internal ENSessionAdvanced() { }

        /// <summary>
        /// optionalHost is ignored in this stub; the SDK uses it to choose the service host, such
        /// as the sandbox.
        /// </summary>
        public static void SetSharedSessionConsumerKey(string consumerKey, string consumerSecret, string optionalHost)
        {
            var s = SharedSession;
            s.ConsumerKey = consumerKey;
            s.ConsumerSecret = consumerSecret;
        }
    }

    public class ENResourceAdvanced : ENResource { }

    public class ENNoteContentAdvanced : ENNoteContent
    {
        private ENNoteContentAdvanced(string enml) : base(enml) { }
        public static ENNoteContent NoteContentWithENML(string enml) { return new ENNoteContentAdvanced(enml); }
    }
}
