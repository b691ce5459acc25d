// Stands in for the Dropbox .NET SDK (Dropbox.Api 4.x): a plain stand-in that keeps the files it is sent under a local
// folder (environment variable STUB_DROPBOX_DIR, else <temp>/dalreVex-stubs/dropbox) and answers from there.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Threading.Tasks;
using Dropbox.Api.Files;
using Dropbox.Api.Files.Routes;

namespace Dropbox.Api
{
    public sealed class DropboxClient : IDisposable
    {
        public DropboxClient(string oauth2AccessToken)
        {
            if (string.IsNullOrEmpty(oauth2AccessToken)) throw new ArgumentNullException("oauth2AccessToken");
            string root = Environment.GetEnvironmentVariable("STUB_DROPBOX_DIR");
            if (string.IsNullOrEmpty(root)) root = Path.Combine(Path.GetTempPath(), "dalreVex-stubs", "dropbox");
            Directory.CreateDirectory(root);
            Files = new FilesUserRoutes(Path.GetFullPath(root).TrimEnd(Path.DirectorySeparatorChar));
        }

        public FilesUserRoutes Files { get; private set; }
        /// <summary>
        /// Dispose does nothing in this stub, while the SDK's client releases the HTTP client it
        /// holds.
        /// </summary>
        public void Dispose() { }
    }

    /// <summary>An error answered by the service, with its typed error.</summary>
    public class ApiException<TError> : Exception
    {
        public ApiException(TError errorResponse, string message) : base(message) { ErrorResponse = errorResponse; }
        public TError ErrorResponse { get; private set; }
    }
}

namespace Dropbox.Api.Stone
{
    public interface IDownloadResponse<TResponse> : IDisposable
    {
        TResponse Response { get; }
        Task<byte[]> GetContentAsByteArrayAsync();
        Task<Stream> GetContentAsStreamAsync();
    }
}

namespace Dropbox.Api.Files
{
    public class Metadata
    {
        internal Metadata(string name, string pathDisplay) { Name = name; PathDisplay = pathDisplay; PathLower = pathDisplay.ToLowerInvariant(); }
        public string Name { get; private set; }
        public string PathDisplay { get; private set; }
        public string PathLower { get; private set; }
        public bool IsFile { get { return this is FileMetadata; } }
        public bool IsFolder { get { return this is FolderMetadata; } }
        public FileMetadata AsFile { get { return this as FileMetadata; } }
        public FolderMetadata AsFolder { get { return this as FolderMetadata; } }
    }

    public class FileMetadata : Metadata
    {
        internal FileMetadata(string name, string path, ulong size, DateTime modified) : base(name, path) { Size = size; ServerModified = modified; ClientModified = modified; }
        public ulong Size { get; private set; }
        public DateTime ServerModified { get; private set; }
        public DateTime ClientModified { get; private set; }
    }

    public class FolderMetadata : Metadata
    {
        internal FolderMetadata(string name, string path) : base(name, path) { }
    }

    public class ListFolderResult
    {
        internal ListFolderResult(IList<Metadata> entries) { Entries = entries; }
        public IList<Metadata> Entries { get; private set; }
        /// <summary>
        /// HasMore is always false and Cursor empty here, since every entry comes back in one
        /// result; the SDK may split a large folder over pages and expects ListFolderContinueAsync
        /// with the cursor.
        /// </summary>
        public bool HasMore { get { return false; } }
        public string Cursor { get { return ""; } }
    }

    public class CreateFolderResult { internal CreateFolderResult(FolderMetadata m) { Metadata = m; } public FolderMetadata Metadata { get; private set; } }
    public class RelocationResult { internal RelocationResult(Metadata m) { Metadata = m; } public Metadata Metadata { get; private set; } }
    public class DeleteResult { internal DeleteResult(Metadata m) { Metadata = m; } public Metadata Metadata { get; private set; } }
    public class UploadSessionStartResult { internal UploadSessionStartResult(string id) { SessionId = id; } public string SessionId { get; private set; } }

    public class UploadSessionCursor
    {
        public UploadSessionCursor(string sessionId, ulong offset) { SessionId = sessionId; Offset = offset; }
        public string SessionId { get; private set; }
        public ulong Offset { get; private set; }
    }

    public class CommitInfo
    {
        public CommitInfo(string path, WriteMode mode = null, bool autorename = false, DateTime? clientModified = null, bool mute = false)
        { Path = path; Mode = mode ?? WriteMode.Add.Instance; Autorename = autorename; }
        public string Path { get; private set; }
        public WriteMode Mode { get; private set; }
        public bool Autorename { get; private set; }
    }

    public class WriteMode
    {
        public sealed class Add : WriteMode { public static readonly Add Instance = new Add(); }
        public sealed class Overwrite : WriteMode { public static readonly Overwrite Instance = new Overwrite(); }
    }

    public class LookupError
    {
        public bool IsNotFound { get; internal set; }
        public bool IsNotFile { get; internal set; }
        public bool IsNotFolder { get; internal set; }
    }

    public class GetMetadataError
    {
        internal GetMetadataError(LookupError e) { AsPath = new Path(e); }
        public bool IsPath { get { return true; } }
        public Path AsPath { get; private set; }
        public sealed class Path { internal Path(LookupError v) { Value = v; } public LookupError Value { get; private set; } }
    }

    /// <summary>An error about the target of a write (a name clash, or a folder where a file is wanted).</summary>
    public class WriteConflictError { public string Path { get; internal set; } }
}

namespace Dropbox.Api.Files.Routes
{
    /// <summary>
    /// The /files routes over the local folder. Paths are Dropbox paths ("/a/b.txt", "" for the root); a missing path
    /// fails with ApiException&lt;GetMetadataError&gt; (path/not_found), a clash with ApiException&lt;WriteConflictError&gt;.
    /// </summary>
    public class FilesUserRoutes
    {
        private readonly string root;
        private static readonly Dictionary<string, MemoryStream> sessions = new Dictionary<string, MemoryStream>();

        internal FilesUserRoutes(string root) { this.root = root; }

        private string Local(string path)
        {
            var parts = (path ?? "").Split(new[] { '/' }, StringSplitOptions.RemoveEmptyEntries);
            if (parts.Any(p => p == ".." || p == ".")) throw new ArgumentException("Bad Dropbox path: " + path);
            string local = root;
            // Dropbox paths are case-insensitive: follow existing entries whatever their case.
            foreach (var part in parts)
            {
                string next = Path.Combine(local, part);
                if (!File.Exists(next) && !Directory.Exists(next) && Directory.Exists(local))
                {
                    var match = Directory.EnumerateFileSystemEntries(local).FirstOrDefault(e => string.Equals(Path.GetFileName(e), part, StringComparison.OrdinalIgnoreCase));
                    if (match != null) next = match;
                }
                local = next;
            }
            return local;
        }

        private string Remote(string local)
        {
            string rel = local.Substring(root.Length).Replace(Path.DirectorySeparatorChar, '/');
            return rel.StartsWith("/") ? rel : "/" + rel;
        }

        private Metadata Meta(string local)
        {
            if (Directory.Exists(local)) return new FolderMetadata(Path.GetFileName(local), Remote(local));
            if (File.Exists(local)) { var fi = new FileInfo(local); return new FileMetadata(fi.Name, Remote(local), (ulong)fi.Length, fi.LastWriteTimeUtc); }
            throw NotFound(local);
        }

        private Exception NotFound(string what)
        {
            // Every route reports a missing path as ApiException<GetMetadataError> in this stub;
            // the SDK uses each route's own error type, such as DownloadError, ListFolderError or
            // DeleteError.
            return new ApiException<GetMetadataError>(new GetMetadataError(new LookupError { IsNotFound = true }), "path/not_found/ " + what);
        }

        private Exception Conflict(string path)
        {
            // Clashes throw ApiException<WriteConflictError> from every writing route here,
            // whereas the SDK wraps them in the route's own error, such as UploadError,
            // CreateFolderError or RelocationError.
            return new ApiException<WriteConflictError>(new WriteConflictError { Path = path }, "path/conflict/ " + path);
        }

        private static Task<T> Run<T>(Func<T> f) { return Task.Run(f); }

        public Task<Metadata> GetMetadataAsync(string path) { return Run(() => Meta(Local(path))); }

        public Task<ListFolderResult> ListFolderAsync(string path)
        {
            return Run(() =>
            {
                string local = Local(path);
                if (!Directory.Exists(local)) throw NotFound(path);
                return new ListFolderResult(Directory.EnumerateFileSystemEntries(local).OrderBy(e => e).Select(Meta).ToList());
            });
        }

        /// <summary>
        /// autorename is ignored here, so an existing entry always fails.
        /// </summary>
        public Task<CreateFolderResult> CreateFolderV2Async(string path, bool autorename = false)
        {
            return Run(() =>
            {
                string local = Local(path);
                if (File.Exists(local) || Directory.Exists(local)) throw Conflict(path);
                Directory.CreateDirectory(local);
                return new CreateFolderResult((FolderMetadata)Meta(local));
            });
        }

        /// <summary>
        /// autorename, clientModified, mute and propertyGroups are ignored: an existing file fails
        /// unless the mode is Overwrite, where the SDK with autorename true would store it under a
        /// new name, and ClientModified gives the local write time, not the value sent.
        /// </summary>
        public Task<FileMetadata> UploadAsync(string path, WriteMode mode = null, bool autorename = false, DateTime? clientModified = null,
            bool mute = false, object propertyGroups = null, Stream body = null)
        {
            var ms = new MemoryStream();
            if (body != null) body.CopyTo(ms);
            return Run(() => Write(path, mode, ms.ToArray()));
        }

        private FileMetadata Write(string path, WriteMode mode, byte[] data)
        {
            string local = Local(path);
            if (Directory.Exists(local) || (File.Exists(local) && !(mode is WriteMode.Overwrite))) throw Conflict(path);
            Directory.CreateDirectory(Path.GetDirectoryName(local));
            File.WriteAllBytes(local, data);
            return (FileMetadata)Meta(local);
        }

        public Task<UploadSessionStartResult> UploadSessionStartAsync(bool close = false, Stream body = null)
        {
            var ms = new MemoryStream();
            if (body != null) body.CopyTo(ms);
            string id = Guid.NewGuid().ToString("N");
            lock (sessions) sessions[id] = ms;
            return Task.FromResult(new UploadSessionStartResult(id));
        }

        private MemoryStream Append(UploadSessionCursor cursor, Stream body)
        {
            MemoryStream ms;
            // An unknown session id or a wrong offset throws InvalidOperationException in this
            // stub, not the SDK's ApiException with an upload-session lookup error.
            lock (sessions)
                if (!sessions.TryGetValue(cursor.SessionId, out ms)) throw new InvalidOperationException("upload_session/not_found");
            if ((ulong)ms.Length != cursor.Offset) throw new InvalidOperationException("upload_session/incorrect_offset: " + ms.Length);
            if (body != null) body.CopyTo(ms);
            return ms;
        }

        public Task UploadSessionAppendV2Async(UploadSessionCursor cursor, bool close = false, Stream body = null)
        {
            Append(cursor, body);
            return Task.FromResult(0);
        }

        public Task<FileMetadata> UploadSessionFinishAsync(UploadSessionCursor cursor, CommitInfo commit, Stream body = null)
        {
            var data = Append(cursor, body).ToArray();
            lock (sessions) sessions.Remove(cursor.SessionId);
            return Run(() => Write(commit.Path, commit.Mode, data));
        }

        public Task<Stone.IDownloadResponse<FileMetadata>> DownloadAsync(string path)
        {
            return Run<Stone.IDownloadResponse<FileMetadata>>(() =>
            {
                string local = Local(path);
                if (!File.Exists(local)) throw NotFound(path);
                return new Download((FileMetadata)Meta(local), File.ReadAllBytes(local));
            });
        }

        private sealed class Download : Stone.IDownloadResponse<FileMetadata>
        {
            private readonly byte[] data;
            public Download(FileMetadata m, byte[] data) { Response = m; this.data = data; }
            public FileMetadata Response { get; private set; }
            public Task<byte[]> GetContentAsByteArrayAsync() { return Task.FromResult(data); }
            public Task<Stream> GetContentAsStreamAsync() { return Task.FromResult<Stream>(new MemoryStream(data, false)); }
            public void Dispose() { }
        }

        /// <summary>
        /// autorename is taken but not used, so an existing target always fails rather than being
        /// renamed as the SDK would.
        /// </summary>
        private Task<RelocationResult> Relocate(string fromPath, string toPath, bool autorename, bool move)
        {
            return Run(() =>
            {
                string from = Local(fromPath), to = Local(toPath);
                if (!File.Exists(from) && !Directory.Exists(from)) throw NotFound(fromPath);
                if (File.Exists(to) || Directory.Exists(to)) throw Conflict(toPath);
                Directory.CreateDirectory(Path.GetDirectoryName(to));
                if (File.Exists(from)) { if (move) File.Move(from, to); else File.Copy(from, to); }
                else if (move) Directory.Move(from, to);
                else CopyDir(from, to);
                return new RelocationResult(Meta(to));
            });
        }

        private static void CopyDir(string from, string to)
        {
            Directory.CreateDirectory(to);
            foreach (var f in Directory.GetFiles(from)) File.Copy(f, Path.Combine(to, Path.GetFileName(f)));
            foreach (var d in Directory.GetDirectories(from)) CopyDir(d, Path.Combine(to, Path.GetFileName(d)));
        }

        public Task<RelocationResult> CopyV2Async(string fromPath, string toPath, bool allowSharedFolder = false, bool autorename = false, bool allowOwnershipTransfer = false)
        { return Relocate(fromPath, toPath, autorename, false); }

        public Task<RelocationResult> MoveV2Async(string fromPath, string toPath, bool allowSharedFolder = false, bool autorename = false, bool allowOwnershipTransfer = false)
        { return Relocate(fromPath, toPath, autorename, true); }

        /// <summary>
        /// parentRev is ignored here; the SDK refuses the delete when it does not match the current
        /// revision.
        /// </summary>
        public Task<DeleteResult> DeleteV2Async(string path, string parentRev = null)
        {
            return Run(() =>
            {
                string local = Local(path);
                var m = Meta(local);
                if (m.IsFolder) Directory.Delete(local, true); else File.Delete(local);
                return new DeleteResult(m);
            });
        }
    }
}
