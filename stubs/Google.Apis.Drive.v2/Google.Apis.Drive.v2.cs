// Stands in for the Google Drive API v2 client (Google.Apis.Drive.v2): a plain stand-in that keeps the files it is sent
// under a local folder (environment variable STUB_GDRIVE_DIR, else <temp>/dalreVex-stubs/gdrive) and answers from there.
// File ids encode paths relative to that folder ("root" is the folder itself); the service's HttpClient answers the
// download links itself (no request leaves the process). Google.Apis and Google.Apis.Auth are the real packages.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Http;
using System.Text;
using System.Text.RegularExpressions;
using System.Threading;
using System.Threading.Tasks;
using Google.Apis.Services;
using Google.Apis.Upload;

namespace Google.Apis.Drive.v2
{
    public class DriveService : IDisposable
    {
        internal const string FolderMimeType = "application/vnd.google-apps.folder";

        public DriveService(BaseClientService.Initializer initializer)
        {
            if (initializer == null) throw new ArgumentNullException("initializer");
            ApplicationName = initializer.ApplicationName;
            string root = Environment.GetEnvironmentVariable("STUB_GDRIVE_DIR");
            if (string.IsNullOrEmpty(root)) root = Path.Combine(Path.GetTempPath(), "dalreVex-stubs", "gdrive");
            Directory.CreateDirectory(root);
            Root = Path.GetFullPath(root).TrimEnd(Path.DirectorySeparatorChar);
            Files = new FilesResource(this);
            HttpClient = new HttpClient(new FileHandler(this));
        }

        internal string Root { get; private set; }
        public string ApplicationName { get; private set; }
        public FilesResource Files { get; private set; }
        internal const string DownloadPrefix = "http://localhost/stub-gdrive/download/";

        /// <summary>Serves the download links of this service from the folder.</summary>
        public HttpClient HttpClient { get; private set; }

        public void Dispose() { HttpClient.Dispose(); }

        public class Scope
        {
            public const string Drive = "https://www.googleapis.com/auth/drive";
            public const string DriveMetadataReadonly = "https://www.googleapis.com/auth/drive.metadata.readonly";
        }

        // Ids are opaque, as in Drive: base64url of the path relative to the folder, so a query can quote them.
        internal string Local(string id)
        {
            if (string.IsNullOrEmpty(id) || id == "root") return Root;
            string rel;
            try { rel = Encoding.UTF8.GetString(Convert.FromBase64String(id.Replace('-', '+').Replace('_', '/') + new string('=', (4 - id.Length % 4) % 4))); }
            catch (FormatException) { throw NotFound(id); }
            var parts = rel.Split('/');
            if (parts.Any(p => p.Length == 0 || p == "." || p == "..")) throw NotFound(id);
            return Path.Combine(Root, Path.Combine(parts));
        }

        internal string Id(string local)
        {
            if (local == Root) return "root";
            string rel = local.Substring(Root.Length + 1).Replace(Path.DirectorySeparatorChar, '/');
            return Convert.ToBase64String(Encoding.UTF8.GetBytes(rel)).TrimEnd('=').Replace('+', '-').Replace('/', '_');
        }

        internal Data.File Describe(string local)
        {
            bool dir = Directory.Exists(local);
            if (!dir && !System.IO.File.Exists(local)) throw NotFound(Id(local));
            string parent = Path.GetDirectoryName(local);
            return new Data.File
            {
                Id = Id(local),
                Title = Path.GetFileName(local),
                MimeType = dir ? FolderMimeType : MimeMapping(local),
                DownloadUrl = dir ? null : DownloadPrefix + Id(local),
                FileSize = dir ? (long?)null : new FileInfo(local).Length,
                Parents = local == Root ? new List<Data.ParentReference>() : new List<Data.ParentReference> { new Data.ParentReference { Id = Id(parent) } },
                ExportLinks = new Dictionary<string, string>()
            };
        }

        private static string MimeMapping(string path)
        {
            switch (Path.GetExtension(path).ToLowerInvariant())
            {
                case ".txt": return "text/plain";
                case ".csv": return "text/csv";
                case ".xml": return "text/xml";
                case ".json": return "application/json";
                case ".pdf": return "application/pdf";
                case ".xlsx": return "application/vnd.openxmlformats-officedocument.spreadsheetml.sheet";
                case ".docx": return "application/vnd.openxmlformats-officedocument.wordprocessingml.document";
                default: return "application/octet-stream";
            }
        }

        internal static Exception NotFound(string id) { return new Google.GoogleApiException("drive", "File not found: " + id); }

        private class FileHandler : HttpMessageHandler
        {
            private readonly DriveService service;
            public FileHandler(DriveService service) { this.service = service; }

            protected override Task<HttpResponseMessage> SendAsync(HttpRequestMessage request, CancellationToken cancellationToken)
            {
                string url = request.RequestUri == null ? "" : request.RequestUri.AbsoluteUri;
                string local = null;
                if (url.StartsWith(DownloadPrefix)) try { local = service.Local(url.Substring(DownloadPrefix.Length)); } catch (Exception) { }
                if (local == null || !System.IO.File.Exists(local))
                    return Task.FromResult(new HttpResponseMessage(HttpStatusCode.NotFound) { RequestMessage = request });
                return Task.FromResult(new HttpResponseMessage(HttpStatusCode.OK) { Content = new ByteArrayContent(System.IO.File.ReadAllBytes(local)), RequestMessage = request });
            }
        }
    }

    public class FilesResource
    {
        private readonly DriveService service;
        internal FilesResource(DriveService service) { this.service = service; }

        public ListRequest List() { return new ListRequest(service); }
        public GetRequest Get(string fileId) { return new GetRequest(() => service.Describe(service.Local(fileId))); }
        public TrashRequest Trash(string fileId)
        {
            return new TrashRequest(() =>
            {
                string local = service.Local(fileId);
                var f = service.Describe(local);
                if (Directory.Exists(local)) Directory.Delete(local, true); else System.IO.File.Delete(local);
                return f;
            });
        }

        /// <summary>Creates the item described by body (a folder when its MimeType says so) in its first parent.</summary>
        public InsertRequest Insert(Data.File body) { return new InsertRequest(() => Create(body, null)); }
        public InsertMediaUpload Insert(Data.File body, Stream stream, string contentType) { return new InsertMediaUpload(this, body, stream); }
        public UpdateMediaUpload Update(Data.File body, string fileId, Stream stream, string contentType) { return new UpdateMediaUpload(this, body, fileId, stream); }

        public CopyRequest Copy(Data.File body, string fileId)
        {
            return new CopyRequest(() =>
            {
                string from = service.Local(fileId);
                if (!System.IO.File.Exists(from)) throw DriveService.NotFound(fileId);
                return Create(body ?? new Data.File(), System.IO.File.ReadAllBytes(from), Path.GetFileName(from), Path.GetDirectoryName(from));
            });
        }

        internal Data.File Create(Data.File body, byte[] content, string defaultTitle = null, string defaultFolder = null)
        {
            string folder = body.Parents != null && body.Parents.Count > 0 ? service.Local(body.Parents[0].Id) : defaultFolder ?? service.Root;
            if (!Directory.Exists(folder)) throw DriveService.NotFound(service.Id(folder));
            string title = body.Title ?? defaultTitle;
            if (string.IsNullOrEmpty(title) || title.IndexOfAny(new[] { '/', '\\' }) >= 0 || title == "." || title == "..")
                throw new Google.GoogleApiException("drive", "This stand-in needs a plain title: " + title);
            string local = Path.Combine(folder, title);
            if (body.MimeType == DriveService.FolderMimeType) Directory.CreateDirectory(local);
            else System.IO.File.WriteAllBytes(local, content ?? new byte[0]);
            return service.Describe(local);
        }

        internal Data.File Replace(Data.File body, string fileId, byte[] content)
        {
            string local = service.Local(fileId);
            if (!System.IO.File.Exists(local)) throw DriveService.NotFound(fileId);
            System.IO.File.WriteAllBytes(local, content);
            if (body != null && !string.IsNullOrEmpty(body.Title) && body.Title != Path.GetFileName(local))
            {
                string renamed = Path.Combine(Path.GetDirectoryName(local), body.Title);
                System.IO.File.Move(local, renamed);
                local = renamed;
            }
            return service.Describe(local);
        }

        public class ListRequest
        {
            private readonly DriveService service;
            internal ListRequest(DriveService service) { this.service = service; }
            public string Q { get; set; }
            public string PageToken { get; set; }
            public int? MaxResults { get; set; }

            /// <summary>Understands the terms "'id' in parents", "title='..'" and "mimeType='..'" joined by "and".</summary>
            public Data.FileList Execute()
            {
                string q = Q ?? "";
                var parent = Regex.Match(q, @"'((?:\\.|[^'\\])*)'\s+in\s+parents");
                var title = Regex.Match(q, @"title\s*=\s*'((?:\\.|[^'\\])*)'");
                var mime = Regex.Match(q, @"mimeType\s*=\s*'((?:\\.|[^'\\])*)'");
                string folder = service.Local(parent.Success ? Unescape(parent.Groups[1].Value) : "root");
                var items = new List<Data.File>();
                if (Directory.Exists(folder))
                    foreach (var e in Directory.EnumerateFileSystemEntries(folder).OrderBy(x => x, StringComparer.Ordinal))
                    {
                        var f = service.Describe(e);
                        if (title.Success && f.Title != Unescape(title.Groups[1].Value)) continue;
                        if (mime.Success && f.MimeType != Unescape(mime.Groups[1].Value)) continue;
                        items.Add(f);
                    }
                return new Data.FileList { Items = items };
            }

            private static string Unescape(string s) { return Regex.Replace(s, @"\\(.)", "$1"); }
        }

        public class GetRequest { private readonly Func<Data.File> run; internal GetRequest(Func<Data.File> run) { this.run = run; } public Data.File Execute() { return run(); } }
        public class TrashRequest { private readonly Func<Data.File> run; internal TrashRequest(Func<Data.File> run) { this.run = run; } public Data.File Execute() { return run(); } }
        public class InsertRequest { private readonly Func<Data.File> run; internal InsertRequest(Func<Data.File> run) { this.run = run; } public Data.File Execute() { return run(); } }
        public class CopyRequest { private readonly Func<Data.File> run; internal CopyRequest(Func<Data.File> run) { this.run = run; } public Data.File Execute() { return run(); } }

        public abstract class MediaUpload
        {
            private readonly Stream stream;
            internal MediaUpload(Stream stream) { this.stream = stream; }
            public Data.File ResponseBody { get; private set; }
            internal abstract Data.File Send(byte[] content);

            public IUploadProgress Upload()
            {
                try
                {
                    var ms = new MemoryStream();
                    stream.CopyTo(ms);
                    ResponseBody = Send(ms.ToArray());
                    return new Progress(UploadStatus.Completed, ms.Length, null);
                }
                catch (Exception ex) { return new Progress(UploadStatus.Failed, 0, ex); }
            }

            private class Progress : IUploadProgress
            {
                public Progress(UploadStatus status, long sent, Exception ex) { Status = status; BytesSent = sent; Exception = ex; }
                public UploadStatus Status { get; private set; }
                public long BytesSent { get; private set; }
                public Exception Exception { get; private set; }
            }
        }

        public class InsertMediaUpload : MediaUpload
        {
            private readonly FilesResource files; private readonly Data.File body;
            internal InsertMediaUpload(FilesResource files, Data.File body, Stream stream) : base(stream) { this.files = files; this.body = body; }
            internal override Data.File Send(byte[] content) { return files.Create(body, content); }
        }

        public class UpdateMediaUpload : MediaUpload
        {
            private readonly FilesResource files; private readonly Data.File body; private readonly string fileId;
            internal UpdateMediaUpload(FilesResource files, Data.File body, string fileId, Stream stream) : base(stream) { this.files = files; this.body = body; this.fileId = fileId; }
            internal override Data.File Send(byte[] content) { return files.Replace(body, fileId, content); }
        }
    }
}

namespace Google.Apis.Drive.v2.Data
{
    public class File
    {
        public string Id { get; set; }
        public string Title { get; set; }
        public string MimeType { get; set; }
        public string DownloadUrl { get; set; }
        public long? FileSize { get; set; }
        public IDictionary<string, string> ExportLinks { get; set; }
        public IList<ParentReference> Parents { get; set; }
    }

    public class ParentReference { public string Id { get; set; } }

    public class FileList
    {
        public IList<File> Items { get; set; }
        public string NextPageToken { get; set; }
        public string NextLink { get; set; }
    }
}
