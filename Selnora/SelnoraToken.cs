/*
 * Keeps partner access tokens and spaces the calls to the partner. CacheToken signs in with a JSON
 * POST, keeps one token per instance and reuses it while the address, the account and the expiry
 * match. Two static holders give the sent and the received service separate caches.
 * SelnoraRateLimiter sleeps under one lock shared by searches and uploads.
 */
using System;
using System.IO;
using System.Net;
using System.Text;
using System.Threading;
using Newtonsoft.Json;

namespace Selnora
{
    /// <summary>
    /// Keeps the partner's access token of one account until shortly before it expires. A failed
    /// sign-in gives an empty token.
    /// </summary>
    public class CacheToken
    {
        private readonly object sync = new object();
        private string token = string.Empty;
        private string chiave = string.Empty;
        private DateTime scadenza = DateTime.MinValue;

        public string getToken(string username, string password, string urlAuth)
        {
            // One sign-in at a time; concurrent callers wait and then reuse its token.
            lock (sync)
            {
                // Any change of address, user or password forces a new sign-in; with one slot,
                // alternating accounts sign in each time.
                string key = urlAuth + "|" + username + "|" + password;
                if (token.Length > 0 && chiave == key && DateTime.Now < scadenza)
                {
                    return token;
                }
                // Cleared first, so a failed sign-in returns "" instead of the old token.
                token = string.Empty;
                try
                {
                    var req = WebRequest.Create(urlAuth);
                    req.Method = "POST";
                    req.ContentType = "application/json";
                    byte[] body = Encoding.UTF8.GetBytes(JsonConvert.SerializeObject(new { username, password }));
                    using (var s = req.GetRequestStream())
                    {
                        s.Write(body, 0, body.Length);
                    }
                    using (var reader = new StreamReader(req.GetResponse().GetResponseStream()))
                    {
                        dynamic json = JsonConvert.DeserializeObject(reader.ReadToEnd());
                        token = (string)json.access_token ?? string.Empty;
                        int durata = json.expires_in != null ? (int)json.expires_in : 3600;
                        // Renewed 60 s early: expires_in 3600 gives reuse for 3540 s; a value
                        // under 60 puts the expiry in the past, so every call signs in again.
                        scadenza = DateTime.Now.AddSeconds(durata - 60);
                        chiave = key;
                    }
                }
                catch (Exception ex)
                {
                    // Logged only; the caller receives "".
                    Utility.LOGGERINIT.myLogger.Error(ex, "");
                }
                return token;
            }
        }
    }

    /// <summary>Token of the sent invoices' service.</summary>
    public static class CacheTokenInv
    {
        private static readonly CacheToken cache = new CacheToken();

        public static string getToken(string username, string password, string urlAuth)
        {
            return cache.getToken(username, password, urlAuth);
        }
    }

    /// <summary>Token of the received invoices' service.</summary>
    public static class CacheTokenRic
    {
        private static readonly CacheToken cache = new CacheToken();

        public static string getToken(string username, string password, string urlAuth)
        {
            return cache.getToken(username, password, urlAuth);
        }
    }

    /// <summary>
    /// Spaces the calls to the partner, which limits how many it accepts: searches and downloads
    /// at most one every 250 ms, uploads one a second.
    /// </summary>
    public static class SelnoraRateLimiter
    {
        private static readonly object sync = new object();
        private static DateTime lastSearch = DateTime.MinValue;
        private static DateTime lastUpload = DateTime.MinValue;

        public static void WaitSearch()
        {
            Wait(ref lastSearch, 250);
        }

        public static void WaitUpload()
        {
            Wait(ref lastUpload, 1000);
        }

        private static void Wait(ref DateTime last, int intervallo)
        {
            lock (sync)
            {
                // Last call at t, interval 250, now t+100: sleeps 150 ms. With MinValue the wait
                // is negative and there is no sleep.
                TimeSpan attesa = last.AddMilliseconds(intervallo) - DateTime.Now;
                if (attesa > TimeSpan.Zero)
                {
                    Thread.Sleep(attesa);
                }
                // Taken after the sleep, so spacing counts from when the call went ahead.
                last = DateTime.Now;
            }
        }
    }
}
