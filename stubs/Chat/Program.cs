// Chat stand-in: the assistant service that the program's Chat window posts to (setting Chat.Url
// of TalreDor.exe.config, http://127.0.0.1:8735/api/chatgpt/ unless a prefix is given). An
// assistant is not rebuilt here: it reads the JSON {"text": ...} that Chat.vb sends (the system
// line, then one "role: content" line per message of the conversation), takes the last question
// of the user and answers it as plain text, the shape Chat.vb shows, telling what it was asked and
// how many messages came before it.
using System.Net;
using System.Text;
using System.Text.Json;

var listener = new HttpListener();
listener.Prefixes.Add(args.Length > 0 ? args[0] : "http://127.0.0.1:8735/api/chatgpt/");
listener.Start();
Console.WriteLine("Chat stand-in listening on " + string.Join(" ", listener.Prefixes));
while (true)
{
    var ctx = listener.GetContext();
    string risposta;
    try
    {
        var testo = JsonDocument.Parse(ctx.Request.InputStream).RootElement.GetProperty("text").GetString() ?? "";
        var righe = testo.Split('\n').Select(r => r.TrimEnd('\r')).ToList();
        var domande = righe.Where(r => r.StartsWith("user: ")).ToList();
        var precedenti = righe.Count(r => r.StartsWith("user: ") || r.StartsWith("assistant: ")) - 1;
        risposta = domande.Count == 0
            ? "Nessuna domanda ricevuta."
            : $"Hai chiesto: \"{domande[^1].Substring(6)}\". Questo è un sostituto locale dell'assistente: " +
              $"non ha una risposta per questa domanda ({precedenti} messaggi precedenti nella conversazione).";
        Console.WriteLine(domande.LastOrDefault());
    }
    catch (Exception ex)
    {
        ctx.Response.StatusCode = 400;
        risposta = "Richiesta non valida: " + ex.Message;
    }
    var bytes = Encoding.UTF8.GetBytes(risposta);
    ctx.Response.ContentType = "text/plain; charset=utf-8";
    ctx.Response.ContentLength64 = bytes.Length;
    ctx.Response.OutputStream.Write(bytes);
    ctx.Response.Close();
}
