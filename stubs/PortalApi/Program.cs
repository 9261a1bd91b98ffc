// Stand-in for the portal Web API's sign-in endpoints, an outside server that can't be had. It answers
// GET User/Login (credentials in X-AUTH = Base64 "email:password") with a new session, and
// PUT User/Logout (Authorization: Bearer <session token>, X-TOKEN = Base64 "email:refresh token") by
// ending that session, with the X-API-STATUS header and the JSON bodies PortalShared reads. Sessions
// live in memory only. It listens on PortalShared's fixed address, http://localhost:55038/api/v0.2/.
// Start: mono PortalApi.exe
using System;
using System.Collections.Generic;
using System.Net;
using System.Text;
using Newtonsoft.Json;

namespace PortalApi
{
    public static class Program
    {
        const string Prefix = "http://localhost:55038/api/v0.2/";

        class Session
        {
            public long intWPKPortalUser;
            public string strEmailAddress;
            public string strSessionToken;
            public string strRefreshToken;
        }

        static readonly Dictionary<string, Session> sessions = new Dictionary<string, Session>();

        public static void Main(string[] args)
        {
            HttpListener listener = new HttpListener();
            listener.Prefixes.Add(Prefix);
            listener.Start();
            Console.WriteLine("Portal API stand-in listening on " + Prefix);
            while (true)
            {
                HttpListenerContext context = listener.GetContext();
                try { Answer(context); }
                catch (Exception ex)
                {
                    Console.Error.WriteLine(ex.Message);
                    context.Response.StatusCode = 500;
                }
                finally { context.Response.Close(); }
            }
        }

        static void Answer(HttpListenerContext context)
        {
            string path = context.Request.Url.AbsolutePath.Substring(new Uri(Prefix).AbsolutePath.Length);
            string method = context.Request.HttpMethod;
            string status;
            object reply;
            string user, secret;

            if (method == "GET" && path == "User/Login")
            {
                if (Decode(context.Request.Headers["X-AUTH"], out user, out secret) && user.Length > 0 && secret.Length > 0)
                {
                    Session session = new Session { strEmailAddress = user, strSessionToken = Guid.NewGuid().ToString("N"), strRefreshToken = Guid.NewGuid().ToString("N") };
                    lock (sessions)
                    {
                        session.intWPKPortalUser = sessions.Count + 1;
                        sessions[session.strSessionToken] = session;
                    }
                    status = "SUCCESS";
                    reply = new { objResult = Result(status, "User", "User logged in"), objUserSession = session };
                }
                else
                {
                    status = "UNRECOGNISED USER";
                    reply = new { objResult = Result(status, "User", "Email address and password are required.") };
                }
            }
            else if (method == "PUT" && path == "User/Logout")
            {
                string bearer = context.Request.Headers["Authorization"] ?? "";
                string token = bearer.StartsWith("Bearer ") ? bearer.Substring(7) : "";
                Session session;
                lock (sessions)
                {
                    if (sessions.TryGetValue(token, out session) && Decode(context.Request.Headers["X-TOKEN"], out user, out secret)
                        && user == session.strEmailAddress && secret == session.strRefreshToken)
                    {
                        sessions.Remove(token);
                    }
                    else
                    {
                        session = null;
                    }
                }
                status = session != null ? "SUCCESS" : "BAD TOKEN";
                reply = new { objResult = Result(status, token, session != null ? "User logged out" : "No session for these tokens.") };
            }
            else
            {
                context.Response.StatusCode = 404;
                return;
            }

            Console.WriteLine(method + " " + path + ": " + status);
            context.Response.Headers["X-API-STATUS"] = status;
            context.Response.ContentType = "application/json; charset=utf-8";
            byte[] bytes = Encoding.UTF8.GetBytes(JsonConvert.SerializeObject(reply));
            context.Response.ContentLength64 = bytes.Length;
            context.Response.OutputStream.Write(bytes, 0, bytes.Length);
        }

        static object Result(string status, string entity, string message)
        {
            return new { strStatus = status, strEntity = entity, strMessage = message };
        }

        // Splits a Base64 "name:secret" header at its first colon.
        static bool Decode(string header, out string name, out string secret)
        {
            name = secret = null;
            if (string.IsNullOrEmpty(header)) return false;
            string text;
            try { text = Encoding.UTF8.GetString(Convert.FromBase64String(header)); }
            catch (FormatException) { return false; }
            int colon = text.IndexOf(':');
            if (colon < 0) return false;
            name = text.Substring(0, colon);
            secret = text.Substring(colon + 1);
            return true;
        }
    }
}
