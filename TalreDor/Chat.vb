Imports System.Text
Imports System.Web.Script.Serialization

Public Class Chat

    ' Storico della conversazione
    Private conversationHistory As New List(Of ConversationMessage)

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub InputTextBox_KeyDown(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True  ' Evita il suono di beep
            SendButton_Click(sender, e)  ' Invia la richiesta
        End If
    End Sub

    ' Gestisce l'invio del messaggio e la richiesta all'API
    Private Sub SendButton_Click(sender As Object, e As EventArgs)
        Dim userInput As String = InputTextBox.Text.Trim()
        If Not String.IsNullOrEmpty(userInput) Then
            ' Aggiungi il messaggio dell'utente alla cronologia delle conversazioni
            Dim userMessage As New ConversationMessage With {
                .role = "user",
                .content = userInput
            }
            ' Added before the request text is built, so this question is part of the context
            ' sent now.
            conversationHistory.Add(userMessage)

            ' Mostra la domanda dell'utente nella RichTextBox
            AppendTextToChat("You: " & userInput)

            ' Crea il JSON per l'API, inviando anche il prompt e il contesto
            Dim promptAndContext As New StringBuilder()
            promptAndContext.AppendLine("system: Sei un assistente utile per l'utente, rispondi sempre in italiano.")

            ' Aggiungi i messaggi precedenti alla conversazione come contesto
            For Each msg In conversationHistory
                ' Each entry becomes one "role: content" line, and the whole history is resent
                ' every turn, so requests grow with the conversation.
                promptAndContext.AppendLine(msg.role & ": " & msg.content)
            Next

            ' Crea il JSON con il prompt e il contesto combinati
            Dim requestData As New Dictionary(Of String, Object)
            requestData("text") = promptAndContext.ToString()  ' Includi il prompt e il contesto nella richiesta
            Dim serializer As New JavaScriptSerializer
            Dim jsonData As String = serializer.Serialize(requestData)

            ' Crea una Uri valida: l'indirizzo del servizio è l'impostazione Chat.Url del file di configurazione
            Dim uri As New Uri(System.Configuration.ConfigurationManager.AppSettings("Chat.Url"))

            ' Invia la richiesta all'API con WebClient
            Dim client As New System.Net.WebClient() With {
                .Encoding = System.Text.Encoding.UTF8
            }
            client.Headers(System.Net.HttpRequestHeader.ContentType) = "application/json"
            AddHandler client.UploadStringCompleted, AddressOf client_UploadStringCompleted
            ' The completion event is raised back on the thread that started the upload, so
            ' the handler can update MessageList directly. A new client is made per send, so
            ' several requests can be pending, and replies appear in the order they finish.
            client.UploadStringAsync(uri, "POST", jsonData)

            ' Pulisci il campo di input per la prossima domanda
            InputTextBox.Clear()
        End If
    End Sub

    ' Gestisce la risposta asincrona
    Private Sub client_UploadStringCompleted(sender As Object, e As System.Net.UploadStringCompletedEventArgs)
        ' Reading e.Result when Error is set throws, so the error must be checked first.
        If e.Error Is Nothing Then
            Dim response As String = e.Result
            ' Mostra la risposta sotto forma di testo puro nella RichTextBox
            AppendTextToChat("Bot: " & response)
            ' Aggiungi la risposta alla cronologia delle conversazioni
            Dim botMessage As New ConversationMessage With {
                .role = "assistant",
                .content = response
            }
            conversationHistory.Add(botMessage)
        Else
            ' On failure no assistant entry is added, so the next request holds two user lines
            ' in a row.
            AppendTextToChat("Errore nella richiesta: " & e.Error.Message)
        End If
    End Sub

    ' Funzione per aggiungere testo alla RichTextBox e mantenere lo scrolling automatico
    Private Sub AppendTextToChat(text As String)
        MessageList.AppendText(text & Environment.NewLine)
        ' Moves the caret to the end so ScrollToCaret shows the newest line.
        MessageList.SelectionStart = MessageList.TextLength
        MessageList.ScrollToCaret()
    End Sub

    ' Classe che rappresenta un messaggio nella conversazione
    Public Class ConversationMessage
        Public Property role As String
        Public Property content As String
    End Class
End Class
