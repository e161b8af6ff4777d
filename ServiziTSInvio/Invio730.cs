/*
 * Sends one expense document to a SOAP service over WCF and asks the service for the results of
 * earlier sends. The caller sets the properties on one instance, then calls RichiamaRequest with
 * the expense lines or calls RichiediEsito, and reads the results from ValoreEsito,
 * DescrizioneEsito, Protocollo and StampaEsiti. Each call loads the certificate from PercorsoCert
 * and builds a client. The client gets a Basic header made from base64 of "username:password". The
 * fiscal codes and the pincode are encrypted with the certificate's RSA public key, and the call
 * runs through SenzaContesto. RichiamaRequest stores the returned protocol in a field, so a later
 * RichiediEsito on the same instance queries by that protocol instead of by the date range.
 */
using System;
using System.IO;
using System.Linq;
using System.Text;
using System.Xml.Serialization;
using System.Web.Services.Protocols;
using System.Web.Services;
using System.Net;
using System.Net.Security;
using System.Security.Cryptography;
using System.Security.Cryptography.X509Certificates;
using System.ServiceModel.Description;
using System.ServiceModel;
using ServiziTSInvio.SincronoSingoloDatao730;
using ServiziTSInvio.EsitoSpesa;
using ServiziTSInvio.Cancellazione;
using Org.BouncyCastle.X509;
using Org.BouncyCastle.Crypto.Encodings;
using Org.BouncyCastle.Crypto.Parameters;
using Org.BouncyCastle.Crypto.Engines;
using Org.BouncyCastle.Crypto;


namespace ServiziTSInvio
{
    /// <summary>
    /// The GetWebRequest override below affects only requests made by this SoapHttpClientProtocol
    /// base; the two WCF clients used by the call methods build their own channels.
    /// </summary>
    [WebServiceBinding(Name = "MyService", Namespace = "http://schemas.xmlsoap.org/soap/envelope/")]
    public class Invio730 : SoapHttpClientProtocol
    {
        private string username;
        private string password;
        private Uri uri;
        private string cfproprietario;
        private string pincode;
        private string cfcittadino;
        private string percorsocert;
        /// <summary>
        /// Written by both call methods and read through ValoreEsito; RichiediEsito also compares
        /// it against its own sentinel text.
        /// </summary>
        private string valEsito;
        private string codiceAsl;
        private string codiceregione;
        private string codiceSSA;
        private DateTime dataemissione;
        private string pIVA ;
        private DateTime datapagamento;
        private string dataI;
        private string dataF;
        /// <summary>
        /// Shared between the calls: RichiamaRequest writes it after every response, and
        /// RichiediEsito reads it to choose between a protocol query and a date query.
        /// </summary>
        private string protocollo;
        private string numeroprogressivo;
        /// <summary>
        /// Backs StampaEsiti; RichiediEsito resizes it to the number of positive results and fills
        /// one display line per result.
        /// </summary>
        private string[] v;
        private int pagamentoanticipato; 
        private string dispositivo;
        private string pagamentotracciato;
        private string flagoppo;
        private string  descrizioneEsito;


        //Inserimento
        public Invio730()
        {
            // Each property getter returns its backing field, which still holds its default here
            // (null, DateTime.MinValue or 0), so real values arrive only through the setters
            // called after construction.
            this.username = this.Username;
            this.password = this.Password;
            this.cfproprietario = CFfproprietario;
            this.pincode = Pincode;
            this.cfcittadino = CFcittadino;
            this.percorsocert = PercorsoCert;
            this.codiceAsl = codiceASL;
            this.codiceregione = codiceRegione;
            this.codiceSSA = codiceAsl;
            this.dataemissione = DataEmissione;
            this.pIVA = PIVA;
            this.datapagamento = DataPagamento;    
            this.numeroprogressivo = NumeroProgressivo;
            this.pagamentoanticipato = PagamentoAnticipato;
            this.dispositivo = Dispositivo;
            // Starts as an empty array, so StampaEsiti returns a zero-length array, not null,
            // before any query has run.
            this.v = new string[0];
        }


        /// <summary>
        /// Assigned only when an insertion response has esitoChiamata "0"; it keeps its previous
        /// value after any other outcome.
        /// </summary>
        public string DescrizioneEsito
        {
            get
            {
                return descrizioneEsito;
            }
        }

        /// <summary>
        /// After RichiediEsito this holds null, the range sentinel, "Ecco i risultati" or the
        /// blocking-error text.
        /// </summary>
        public string ValoreEsito
        {
            get
            {
                return valEsito;
            }
        }

    /// <summary>
    /// The setter lets a caller supply a protocol before RichiediEsito, which makes that call query
    /// by protocol and ignore the dates.
    /// </summary>
    public string Protocollo
        {
            get { return this.protocollo; }
            set { protocollo = value; }
        }

        public string Username
        {
            get { return this.username; }
            set { this.username = value; }
        }

        public string Password
        {
            get { return this.password; }
            set { this.password = value; }

        }

        public string CFfproprietario
        {
            get { return this.cfproprietario; }
            set { this.cfproprietario = value; }

        }

        public string Pincode
        {
            get { return this.pincode; }
            set { this.pincode = value; }

        }

        public string PIVA
        {
            get { return this.pIVA; }
            set { this.pIVA = value; }

        }


        public string CFcittadino
        {
            get { return this.cfcittadino; }
            set { this.cfcittadino = value; }

        }

        public string PercorsoCert
        {
            get { return this.percorsocert; }
            set { this.percorsocert = value; }

        }

        public string codiceASL
        {
            get { return this.codiceAsl; }
            set { this.codiceAsl = value; }

        }
        public string codiceRegione
        {
            get { return this.codiceregione; }
            set { this.codiceregione = value; }

        }


        public string CodiceSSA { get => this.codiceSSA; 
                                    set => this.codiceSSA = value; }

        
        public DateTime DataEmissione
        {
            get { return this.dataemissione; }
            set { this.dataemissione = value; }

        }
        
        public DateTime DataPagamento
        {
            get { return this.datapagamento; }
            set { this.datapagamento = value; }

        }

        /// <summary>
        /// dataInizio and dataFine are passed to the service as they are, with no parsing, and are
        /// used only when Protocollo is null.
        /// </summary>
        public string dataInizio
        {
            get { return this.dataI; }
            set { this.dataI = value; }

        }

        public string dataFine
        {
            get { return this.dataF; }
            set { this.dataF = value; }

        }




        public string NumeroProgressivo
        {
            get { return this.numeroprogressivo; }
            set { this.numeroprogressivo = value; }

        }



        public int PagamentoAnticipato
        {
            get { return this.pagamentoanticipato; }
            set { this.pagamentoanticipato = value; }

        }

        public string Dispositivo
        {
            get { return this.dispositivo; }
            set { this.dispositivo = value; }

        }


        // Esito
        public string[] StampaEsiti
        {
            // Returns the live array, not a copy; Array.Resize in RichiediEsito replaces it, so a
            // reference taken earlier keeps its old contents.
            get { return this.v; }

        }

        /// <summary>
        /// Each HttpWebRequest made by the base class reads the username and password fields when
        /// it is created. PreAuthenticate lets later requests to the same URI send the header
        /// without first waiting for a challenge.
        /// </summary>
        protected override WebRequest GetWebRequest(Uri uri)
        {
            System.Net.WebRequest request = base.GetWebRequest(uri);
            if (request is HttpWebRequest)
            {
                HttpWebRequest httpRequest = (HttpWebRequest)request;
                NetworkCredential credentials = new NetworkCredential(username, password);
                httpRequest.Credentials = credentials;
                httpRequest.PreAuthenticate = true;

            }
            return request;
        }

        /// <summary>
        /// Makes a call of the WCF clients without the caller's SynchronizationContext. Under Mono,
        /// a call from a form's thread (the Windows Forms context) at times hands its reply to that
        /// thread, which is waiting on the call: the call ended in a TimeoutException after a minute.
        /// </summary>
        private static T SenzaContesto<T>(Func<T> chiamata)
        {
            // The captured context is restored in finally, so the caller's thread gets its context
            // back even if the call throws.
            var contesto = System.Threading.SynchronizationContext.Current;
            System.Threading.SynchronizationContext.SetSynchronizationContext(null);
            try { return chiamata(); }
            finally { System.Threading.SynchronizationContext.SetSynchronizationContext(contesto); }
        }

        /// <summary>
        /// Only encodes, with no encryption: the certificate is checked for null but not otherwise
        /// used. Example: "ab:cd" gives the ASCII bytes 61 62 3A 63 64, which encode to "YWI6Y2Q=";
        /// characters outside ASCII become '?'. A "user:pass" argument is never empty, so for these
        /// callers the check throws only when the certificate is null.
        /// </summary>
        public static string CriptaSolobase(string credentials, X509Certificate2 cert)
        {
            if (string.IsNullOrEmpty(credentials) || cert == null)
            {
                throw new ArgumentException("Le credenziali o il certificato sono vuoti");
            }

            // Converte le credenziali in un array di byte ASCII
            byte[] credentialBytes = Encoding.ASCII.GetBytes(credentials);


            // Codifica le credenziali in base64
            var encodedCredentials = Convert.ToBase64String(credentialBytes);

            return encodedCredentials;

        }

        /// <summary>
        /// Encrypts with RSA PKCS#1 v1.5 padding (false means no OAEP) and returns base64. The
        /// random padding makes every call give a different result for the same input. The UTF-8
        /// input must be at most the key size in bytes minus 11. The cast requires the key to be an
        /// RSACryptoServiceProvider; any other key type leaves it null, and the call throws.
        /// </summary>
        public string CifraTutto(string valore, X509Certificate2 cert)
        {
            // Converte il valore in un array di byte UTF8
            byte[] credentialBytes = Encoding.UTF8.GetBytes(valore);


            // Cripta il valore con la chiave pubblica RSA e lo codifica in base64
            var encryptedCredentials = Convert.ToBase64String((cert.PublicKey.Key as RSACryptoServiceProvider).Encrypt(credentialBytes, false));

            return encryptedCredentials;
        }
        /// <summary>
        /// Does the same PKCS#1 v1.5 encryption with BouncyCastle, reading the certificate from a
        /// file path. The cast throws InvalidCastException for a non-RSA key, and ProcessBlock
        /// throws if the input is longer than one block.
        /// </summary>
        public static string Encrypt(string plaintext, string certFilePath)
        {
            // Carica il certificato X509 e ottiene la chiave pubblica
            X509CertificateParser parser = new X509CertificateParser();
            Org.BouncyCastle.X509.X509Certificate cert = parser.ReadCertificate(File.OpenRead(certFilePath));
            RsaKeyParameters publicKey = (RsaKeyParameters)cert.GetPublicKey();

            // Converte la stringa in chiaro in byte
            byte[] plaintextBytes = Encoding.UTF8.GetBytes(plaintext);

            // Crea un'istanza di Pkcs1Encoding e configura la chiave pubblica
            Pkcs1Encoding cipher = new Pkcs1Encoding(new RsaEngine());
            cipher.Init(true, publicKey);

            // Cripta il testo in chiaro
            byte[] encryptedBytes = cipher.ProcessBlock(plaintextBytes, 0, plaintextBytes.Length);

            // Codifica il testo cifrato in Base64
            string encryptedText = Convert.ToBase64String(encryptedBytes);

            // Restituisci il testo cifrato
            return encryptedText;
        }




        //Chiamate WS
        public void RichiamaRequest(documentoSpesaVoceSpesa[] vocidellaspesa ) 
        {

            

            // Only AuthenticationException is caught here; any other exception, including a SOAP
            // fault or a missing certificate file, reaches the caller.
            try
            {

                // Percorso del certificato con chiave privata
                string cert730File = percorsocert;


                // Carica il certificato e la chiave privata
                X509Certificate2 cert730 = new X509Certificate2(cert730File);



                // Imposta la convalida del certificato server
                ServicePointManager.ServerCertificateValidationCallback = (obj, certificate, chain, errors) => errors == SslPolicyErrors.None;

                // Imposta l'indirizzo del servizio web
                var endpointAddress = new EndpointAddress("https://invioSS730pTest.sanita.finanze.it/DocumentoSpesa730pWeb/DocumentoSpesa730pPort");

                // Inizializza il client
                var client = new DocumentoSpesa730pPortClient();
                inserimentoDocumentoSpesaRequest richiesta = new inserimentoDocumentoSpesaRequest();    

                // Configura l'oggetto BasicAuthenticationBehavior con il nomee la password
                client.Endpoint.Behaviors.Add(new BasicAuthenticationBehavior(CriptaSolobase(username + ":" + password, cert730)));

         
                proprietario proprietarioC = new proprietario();
                // Only the fiscal codes are encrypted; the ASL, region and SSA codes are sent in
                // plain text.
                proprietarioC.cfProprietario = CifraTutto(cfproprietario, cert730);
                proprietarioC.codiceAsl = codiceAsl;
                proprietarioC.codiceRegione = codiceregione;
                proprietarioC.codiceSSA = codiceSSA;
                idDocumentoFiscaleNumDocumentoFiscale numdf = new idDocumentoFiscaleNumDocumentoFiscale();
                numdf.dispositivo = 1;
                numdf.numDocumento = numeroprogressivo;
                idDocumentoFiscale iddocumentofiscale = new idDocumentoFiscale();
                iddocumentofiscale.pIva = pIVA;
                iddocumentofiscale.dataEmissione = dataemissione;
                iddocumentofiscale.numDocumentoFiscale = numdf;
                documentoSpesa insspesa = new documentoSpesa();
                insspesa.voceSpesa = vocidellaspesa;
                insspesa.idSpesa = iddocumentofiscale;
                insspesa.dataPagamento = datapagamento;
                insspesa.cfCittadino = CifraTutto(cfcittadino, cert730);
                // XmlSerializer writes an optional value element only when its matching Specified
                // flag is true, so the advance-payment flag is left out of the request entirely.
                insspesa.flagPagamentoAnticipatoSpecified = false;
                insspesa.pagamentoTracciato = documentoSpesaPagamentoTracciato.SI;
                insspesa.pagamentoTracciatoSpecified = true;
                insspesa.tipoDocumento = documentoSpesaTipoDocumento.F;
                insspesa.tipoDocumentoSpecified = true;
                insspesa.flagOpposizione = documentoSpesaFlagOpposizione.Item0;
                insspesa.flagOpposizioneSpecified = true;  
                richiesta.pincode = (CifraTutto(pincode, cert730));
                richiesta.Proprietario = proprietarioC;
                richiesta.idInserimentoDocumentoFiscale = insspesa;

                // The client certificate must be in place before the call, because it is used in
                // the TLS handshake of the request.
                client.ClientCredentials.ClientCertificate.Certificate = cert730;
                inserimentoDocumentoSpesaResponse resp ;

                resp = SenzaContesto(() => client.Inserimento(richiesta));
                // For outcome "1", only the code of the first message is kept; protocollo and
                // descrizioneEsito are not changed in this branch.
                if(resp.esitoChiamata == "1")
                {
                    messaggio[] messaggiotecnico= resp.listaMessaggi;
                    valEsito = resp.listaMessaggi[0].codice;
                   

                }

                // For outcome "0", the protocol, the first message's code and its description are
                // all stored.
                if (resp.esitoChiamata == "0")
                {
                    messaggio[] messaggio = resp.listaMessaggi;
                    protocollo=resp.protocollo;
                    valEsito = resp.listaMessaggi[0].codice;
                    descrizioneEsito=resp.listaMessaggi[0].descrizione;
                }



                    // Runs for every response, so the stored protocol always reflects the latest
                    // insertion, even when it is null; a null protocol makes a later RichiediEsito
                    // fall back to the date range.
                    protocollo = resp.protocollo;
                       
             
            }





            catch (System.Security.Authentication.AuthenticationException ex)
            {
                Console.WriteLine("Errore durante l'autenticazione del certificato: " + ex.Message);
            }




        }

        //Esito

        public void RichiediEsito()
        {
            // The reset on entry means a failed or blocked call never reports the previous call's
            // outcome.
            valEsito = null;

            try
            {

                // Percorso del certificato con chiave privata
                string cert730File = percorsocert;


                // Carica il certificato e la chiave privata
                X509Certificate2 cert730 = new X509Certificate2(cert730File);



                // Imposta la convalida del certificato server
                ServicePointManager.ServerCertificateValidationCallback = (obj, certificate, chain, errors) => errors == SslPolicyErrors.None;

                // Imposta l'indirizzo del servizio web
                var endpointAddress = new EndpointAddress("https://invioSS730pTest.sanita.finanze.it/EsitoStatoInviiWEB/EsitoInvioDatiSpesa730Service");

                // Inizializza il client
                var client = new EsitoInvioDatiSpesa730Client();
                    EsitoInviiRequest richiesta = new EsitoInviiRequest();

                //Configura l'oggetto BasicAuthenticationBehavior con il nomee la password
                client.Endpoint.Behaviors.Add(new BasicAuthenticationBehavior(CriptaSolobase(username + ":" + password, cert730)));

                datiInput richiesta2 = new datiInput();

                // The PIN is encrypted with CifraTutto on every call, so it is never sent in plain
                // text.
                richiesta2.pinCode=(CifraTutto(pincode, cert730));


                // A protocol takes priority: when one is set, the dates are ignored even if both
                // are present.
                if (protocollo != null)
                {
                    richiesta2.protocollo = protocollo;
                }

                else if (dataInizio !=null && dataFine!=null)
                {
                    richiesta2.dataInizio = dataInizio;
                    richiesta2.dataFine = dataFine;
                }
                else
                {
                    valEsito = "Range di ricerca non valido";
                }

                // This sentinel text is how the branch above blocks the call. valEsito is reset
                // on entry, so an earlier call's value does not block this one.
                if(valEsito != "Range di ricerca non valido")
                {
                    client.ClientCredentials.ClientCertificate.Certificate = cert730;

                    datiOutput response2 = new datiOutput();

                    // The datiOutput created on the line above is replaced by the service's
                    // response.
                    response2 = SenzaContesto(() => client.EsitoInvii(richiesta2));

                    // Count() is the LINQ extension over the array; it throws if the response has
                    // no esitiPositivi array at all.
                    int i = response2.esitiPositivi.Count();

                    string k = response2.descrizioneEsito;
                    string esito = response2.esitoChiamata;



                    dettaglioEsitoPositivo[] esitiecco = new dettaglioEsitoPositivo[i];
                    // Resize keeps the old entries up to the new length and drops the rest, so a
                    // shorter result set leaves no stale lines behind.
                    Array.Resize(ref v, i);

                    for (int l = 0; l < i; l++)
                    {
                        esitiecco[l] = response2.esitiPositivi[l];
                        esitiecco[l].dataInvio = response2.esitiPositivi[l].dataInvio;
                        esitiecco[l].protocollo = response2.esitiPositivi[l].protocollo;
                        esitiecco[l].descrizione = response2.esitiPositivi[l].descrizione;
                        esitiecco[l].stato = response2.esitiPositivi[l].stato;


                        // Each line is built for HTML display, with <br> separating the parts; for
                        // example, date D, description X, protocol P and state S give "data invio=
                        // D Descrizione: X<br> protocollo=P<br> Stato: S".
                        v[l] = "data invio= " + esitiecco[l].dataInvio + " Descrizione: " + esitiecco[l].descrizione + "<br> protocollo=" + esitiecco[l].protocollo + "<br> Stato: " + esitiecco[l].stato;

                    }
                    // Set even when there are no positive results, so callers must check
                    // StampaEsiti's length to tell if any results came back.
                    valEsito = "Ecco i risultati";
                }
            }




                    catch (System.Security.Authentication.AuthenticationException ex)
                    {
                       Console.WriteLine("Errore durante l'autenticazione del certificato: " + ex.Message);
                    // Only authentication failures set this message. Other exceptions leave
                    // valEsito null.
                    valEsito = "è stato riscontrato un errore bloccante";
                    }




            }

    }
}
