// Stands in for the Box Windows SDK (Box.V2): a plain stand-in that keeps the files it is sent under a local folder
// (environment variable STUB_BOX_DIR, else <temp>/dalreVex-stubs/box) and answers from there. Item ids are paths
// relative to that folder; the root folder is "0", named "All Files".
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Threading.Tasks;
using Box.V2.Auth;
using Box.V2.Config;
using Box.V2.Managers;
using Box.V2.Models;
using Box.V2.Exceptions;

namespace Box.V2.Config
{
    public interface IBoxConfig { string ClientId { get; } string ClientSecret { get; } Uri RedirectUri { get; } }

    public class BoxConfig : IBoxConfig
    {
        public BoxConfig(string clientId, string clientSecret, Uri redirectUri) { ClientId = clientId; ClientSecret = clientSecret; RedirectUri = redirectUri; }
        public string ClientId { get; private set; }
        public string ClientSecret { get; private set; }
        public Uri RedirectUri { get; private set; }
    }
}

namespace Box.V2.Auth
{
    public class OAuthSession
    {
        public OAuthSession(string access_token, string refresh_token, int expires_in, string token_type)
        { AccessToken = access_token; RefreshToken = refresh_token; ExpiresIn = expires_in; TokenType = token_type; }
        public string AccessToken { get; private set; }
        public string RefreshToken { get; private set; }
        public int ExpiresIn { get; private set; }
        public string TokenType { get; private set; }
    }

    public class AuthRepository
    {
        internal AuthRepository(OAuthSession session) { Session = session; }
        public OAuthSession Session { get; private set; }
    }
}

namespace Box.V2
{
    public class BoxClient
    {
        public BoxClient(IBoxConfig boxConfig, OAuthSession authSession)
        {
            if (authSession == null || string.IsNullOrEmpty(authSession.AccessToken)) throw new ArgumentException("No Box session.");
            Config = boxConfig;
            Auth = new AuthRepository(authSession);
            string root = Environment.GetEnvironmentVariable("STUB_BOX_DIR");
            if (string.IsNullOrEmpty(root)) root = Path.Combine(Path.GetTempPath(), "dalreVex-stubs", "box");
            var store = new Store(root);
            FilesManager = new BoxFilesManager(store);
            FoldersManager = new BoxFoldersManager(store);
        }

        public IBoxConfig Config { get; private set; }
        public AuthRepository Auth { get; private set; }
        public BoxFilesManager FilesManager { get; private set; }
        public BoxFoldersManager FoldersManager { get; private set; }
    }

    /// <summary>Maps item ids to the local folder.</summary>
    internal class Store
    {
        public readonly string Root;
        public Store(string root) { Directory.CreateDirectory(root); Root = Path.GetFullPath(root).TrimEnd(Path.DirectorySeparatorChar); }

        public string Local(string id)
        {
            if (id == null) throw new ArgumentNullException("id");
            if (id == "0") return Root;
            var parts = id.Split('/');
            if (parts.Any(p => p.Length == 0 || p == "." || p == "..")) throw NotFound(id);
            return Path.Combine(Root, Path.Combine(parts));
        }

        public string Id(string local)
        {
            if (local.TrimEnd(Path.DirectorySeparatorChar) == Root) return "0";
            return local.Substring(Root.Length + 1).Replace(Path.DirectorySeparatorChar, '/');
        }

        public BoxItem Item(string local)
        {
            bool dir = Directory.Exists(local);
            if (!dir && !File.Exists(local)) throw NotFound(Id(local));
            string id = Id(local);
            BoxItem item = dir ? (BoxItem)new BoxFolder() : new BoxFile { Size = new FileInfo(local).Length };
            item.Id = id;
            item.Name = id == "0" ? "All Files" : Path.GetFileName(local);
            item.Type = dir ? "folder" : "file";
            if (id != "0")
            {
                string parent = Path.GetDirectoryName(local);
                string pid = Id(parent);
                item.Parent = new BoxFolder { Id = pid, Name = pid == "0" ? "All Files" : Path.GetFileName(parent), Type = "folder" };
            }
            return item;
        }

        /// <summary>
        /// Errors here carry only a message, unlike the SDK's BoxException, which also carries the
        /// HTTP status code of the failed call.
        /// </summary>
        public static Exception NotFound(string id) { return new BoxException("not_found: item " + id); }
    }

}

namespace Box.V2.Exceptions
{
    public class BoxException : Exception { public BoxException(string message) : base(message) { } }
}

namespace Box.V2.Models
{
    public class BoxRequestEntity { public string Id { get; set; } public string Type { get; set; } }
    public class BoxItemRequest : BoxRequestEntity { public string Name { get; set; } public BoxRequestEntity Parent { get; set; } }
    public class BoxFileRequest : BoxItemRequest { }
    public class BoxFolderRequest : BoxItemRequest { }

    public class BoxEntity { public string Id { get; set; } public string Type { get; set; } }
    public class BoxItem : BoxEntity { public string Name { get; set; } public BoxFolder Parent { get; set; } }
    public class BoxFile : BoxItem { public long? Size { get; set; } }
    public class BoxFolder : BoxItem { }

    public class BoxCollection<T> where T : class
    {
        public int TotalCount { get; set; }
        public List<T> Entries { get; set; }
    }
}

namespace Box.V2.Managers
{
    public class BoxFilesManager
    {
        private readonly Store store;
        internal BoxFilesManager(Store store) { this.store = store; }

        private static byte[] Read(Stream s, bool fromStart)
        {
            if (fromStart && s.CanSeek) s.Position = 0;
            var ms = new MemoryStream();
            s.CopyTo(ms);
            return ms.ToArray();
        }

        /// <summary>
        /// contentMD5, timeout, fields and uploadUri are ignored in this stub, while the SDK passes
        /// them on with the upload request to Box.
        /// </summary>
        public Task<BoxFile> UploadAsync(BoxFileRequest fileRequest, Stream stream, List<string> fields = null, TimeSpan? timeout = null,
            byte[] contentMD5 = null, bool setStreamPositionToZero = true, Uri uploadUri = null)
        {
            var data = Read(stream, setStreamPositionToZero);
            return Task.Run(() =>
            {
                string folder = store.Local(fileRequest.Parent.Id);
                if (!Directory.Exists(folder)) throw Store.NotFound(fileRequest.Parent.Id);
                string local = Path.Combine(folder, fileRequest.Name);
                if (File.Exists(local) || Directory.Exists(local)) throw new BoxException("item_name_in_use: " + fileRequest.Name);
                File.WriteAllBytes(local, data);
                return (BoxFile)store.Item(local);
            });
        }

        /// <summary>
        /// The bytes overwrite the file in place and no earlier version is kept, and etag is not
        /// checked, whereas Box keeps prior versions of a file and the SDK sends the etag so that a
        /// file changed since then is refused.
        /// </summary>
        public Task<BoxFile> UploadNewVersionAsync(string fileName, string fileId, Stream stream, string etag = null, List<string> fields = null,
            TimeSpan? timeout = null, byte[] contentMD5 = null, bool setStreamPositionToZero = true, Uri uploadUri = null)
        {
            var data = Read(stream, setStreamPositionToZero);
            return Task.Run(() =>
            {
                string local = store.Local(fileId);
                if (!File.Exists(local)) throw Store.NotFound(fileId);
                string target = string.IsNullOrEmpty(fileName) ? local : Path.Combine(Path.GetDirectoryName(local), fileName);
                File.WriteAllBytes(local, data);
                if (target != local) File.Move(local, target);
                return (BoxFile)store.Item(target);
            });
        }

        /// <summary>
        /// versionId is ignored in this stub, so the current bytes always come back, unlike the
        /// SDK, which downloads the version asked for.
        /// </summary>
        public Task<Stream> DownloadStreamAsync(string id, string versionId = null, TimeSpan? timeout = null)
        {
            return Task.Run(() =>
            {
                string local = store.Local(id);
                if (!File.Exists(local)) throw Store.NotFound(id);
                return (Stream)new MemoryStream(File.ReadAllBytes(local), false);
            });
        }

        public Task<BoxFile> CopyAsync(BoxFileRequest fileRequest, List<string> fields = null)
        {
            return Task.Run(() =>
            {
                string from = store.Local(fileRequest.Id), folder = store.Local(fileRequest.Parent.Id);
                if (!File.Exists(from)) throw Store.NotFound(fileRequest.Id);
                if (!Directory.Exists(folder)) throw Store.NotFound(fileRequest.Parent.Id);
                string to = Path.Combine(folder, string.IsNullOrEmpty(fileRequest.Name) ? Path.GetFileName(from) : fileRequest.Name);
                if (File.Exists(to) || Directory.Exists(to)) throw new BoxException("item_name_in_use: " + Path.GetFileName(to));
                File.Copy(from, to);
                return (BoxFile)store.Item(to);
            });
        }

        /// <summary>
        /// The file is removed from disk at once and etag is ignored, whereas Box moves a deleted
        /// file to the trash and the SDK sends the etag with the request.
        /// </summary>
        public Task<bool> DeleteAsync(string id, string etag = null)
        {
            return Task.Run(() =>
            {
                string local = store.Local(id);
                if (!File.Exists(local)) throw Store.NotFound(id);
                File.Delete(local);
                return true;
            });
        }
    }

    public class BoxFoldersManager
    {
        private readonly Store store;
        internal BoxFoldersManager(Store store) { this.store = store; }

        /// <summary>
        /// fields is ignored in this stub, so every entry comes back with the same few properties,
        /// unlike the SDK, which asks Box for the fields named.
        /// </summary>
        public Task<BoxCollection<BoxItem>> GetFolderItemsAsync(string id, int limit, int offset = 0, List<string> fields = null, bool autoPaginate = false)
        {
            return Task.Run(() =>
            {
                string local = store.Local(id);
                if (!Directory.Exists(local)) throw Store.NotFound(id);
                var all = Directory.EnumerateFileSystemEntries(local).OrderBy(e => e, StringComparer.Ordinal).ToList();
                var page = (autoPaginate ? all : all.Skip(offset).Take(limit)).Select(store.Item).ToList();
                return new BoxCollection<BoxItem> { TotalCount = all.Count, Entries = page };
            });
        }

        public Task<BoxFolder> CreateAsync(BoxFolderRequest folderRequest, List<string> fields = null)
        {
            return Task.Run(() =>
            {
                string parent = store.Local(folderRequest.Parent.Id);
                if (!Directory.Exists(parent)) throw Store.NotFound(folderRequest.Parent.Id);
                string local = Path.Combine(parent, folderRequest.Name);
                if (File.Exists(local) || Directory.Exists(local)) throw new BoxException("item_name_in_use: " + folderRequest.Name);
                Directory.CreateDirectory(local);
                return (BoxFolder)store.Item(local);
            });
        }
    }
}
