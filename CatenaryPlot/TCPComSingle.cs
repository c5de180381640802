using System;
using System.Net.Sockets;
using System.Text;
using System.Windows.Forms;


namespace CatenaryPlot
{
    /// <summary>
    /// One TCP connection to one instrument. Set ip, portno, conname, header and instrumenttype
    /// before StartInputCon. Frm_CommLog must be open, because every logging path looks it up and
    /// adds its lines there.
    /// </summary>
    public class TCPcomSingle
    {
        private TcpClient _tcpclient = new TcpClient();
        private string _conname;                    //Nome da conexão Tcp
        private string _instrumenttype;             //Instrumento visado desta conexão
        private int _portno;                        //TCP de comunicação com o instrumento
        private string _ip;                         //IP de comunicação com o instrumento
        private NetworkStream _networkstream;       //Dado da comunicação com o instrumento
        private string _newline = "\r\n";           //Newline
        private string _header;                     //cabeçalho de pesquisa dos sinais de entrada
                                                    //para cada instrumento
        private int _timeoutcount;                  //contagem de timeouts. Se atingir 
                                                         //o valor configurado, a conexão aos 
                                                         //dispositivos será reinicializada. 
                                                         //if reaches max. value of timeouts, 
                                                         //the reset of device connection is firstly tried

        private bool _inuse;
        private bool _connected;    //define se este 
                                    //objeto está conectado 
                                    //ao instrumento
        private Gps_data _lastgps_data;
        public string lastgpstelegram;
        private Gyro_data _lastgyro_data;
        public string lastgyrotelegram;
        private Hipap_data _lasthipap_data;
        public string lasthipaptelegram;

        // Property finalidades
        private static int _maxtimeoutcount = Config.Tcptimeout;
        public Gps_data lastgps_data { get { return _lastgps_data; } }
        public Gyro_data lastgyro_data { get { return _lastgyro_data; } }
        public Hipap_data lasthipap_data { get { return _lasthipap_data; } }


        /// <summary>
        /// Parsing compares this with "gyro", "gps" and "hipap" exactly. Any other value decodes
        /// nothing, yet polls with data still return 1.
        /// </summary>
        public string instrumenttype { get { return _instrumenttype; } set { _instrumenttype = value; } }
        public string conname { get { return _conname; } set { _conname = value; } }
        public bool connected { get { return _connected; } set { _connected = value; } }
        public int portno { get { return _portno; } set { _portno = value; } }
        public string ip { get { return _ip; } set { _ip = value; } }
        public string header { get { return _header; } set { _header = value; } }
        public TcpClient tcpclient { get { return _tcpclient; } set { _tcpclient = value; } }
        public NetworkStream networkstream { get { return _networkstream; } set { _networkstream = value; } }
        public int timeoutcount { get { return _timeoutcount; } set { _timeoutcount = value; } }
        public bool inuse { get { return _inuse; } set { _inuse = value; } }

        //Métodos
        public bool StartInputCon()
        {
            Frm_CommLog txtbxoutput = Application.OpenForms["Frm_CommLog"] as Frm_CommLog;
            try
            {
                // The constructor connects synchronously, so this blocks until the host answers or
                // the connect fails. The new client replaces the previous one.
                _tcpclient = new TcpClient(_ip, _portno);
                _networkstream = _tcpclient.GetStream();

            }
            catch (ArgumentNullException e)
            {

                txtbxoutput.AddLog("[" + DateTime.Now.ToString("HH:mm:ss") + "] " + e.Message);

                return false;
            }
            catch (SocketException)
            {

                txtbxoutput.AddLog("[" + DateTime.Now.ToString("HH:mm:ss") + "] " + "Please check the " + _conname + "connection.");

                return false;
            }
            catch (FormatException)
            {

                txtbxoutput.AddLog("[" + DateTime.Now.ToString("HH:mm:ss") + "] " + "Invalid TPC port format. Please verify the " + _conname + " port number.");
                return false;
            }
            _connected = true;
            return true;
        }

        public void StopInputCon()
        {

            if (_connected && _networkstream != null)
            {
                try
                {
                    _tcpclient.Dispose();
                    _networkstream.Dispose();
                    _connected = false;

                }
                catch { }
            }

        }
        /// <summary>
        /// Meant to be polled repeatedly. Returns -1 only when a reconnect after too many misses
        /// failed, otherwise 1. At most one gyro or gps telegram is decoded per call, and the rest
        /// of the chunk is dropped.
        /// </summary>
        public int InputPulling()
        {
            string[] _telegram;

            string[] _telegramparser;


            Frm_CommLog txtbxoutput = Application.OpenForms["Frm_CommLog"] as Frm_CommLog;


            if (_connected && _networkstream.CanRead)
            {

                // Checking Available first keeps Read from blocking. The miss counter is reset
                // only when bytes are waiting.
                if (_tcpclient.Available > 0)
                {
                    _timeoutcount = 0;

                    try
                    {
                        _telegram = packagereceiver().Split('$');

                        foreach (string telegram in _telegram)
                        {

                            _telegramparser = telegram.Split(',');
                            // Gyro accepts HEHDT besides its own header. Field 1 is degrees,
                            // stored as radians: 90 gives 1.5708. A header match for another
                            // instrument type falls through to the checks below.
                            if (_telegramparser[0] == _header || _telegramparser[0] == "HEHDT")
                            {
                                if (_instrumenttype == "gyro" )
                                {
                                    _lastgyro_data.true_radheading = (Double.Parse(_telegramparser[1], System.Globalization.CultureInfo.InvariantCulture) * Math.PI / 180);
                                    this.lastgyrotelegram = telegram;
                                    return 1;
                                }
                            }
                            if (_telegramparser[0] == _header)
                            {
                                

                                if (_instrumenttype == "gps" )
                                {
                                    // Fields 2 to 5 are latitude, its hemisphere, longitude and
                                    // its hemisphere. A short telegram or bad value throws and is
                                    // counted below as a miss.
                                    _lastgps_data.lat = ConvertDDmmToDD(_telegramparser[2], _telegramparser[3]);
                                    _lastgps_data.lon = ConvertDDmmToDD(_telegramparser[4], _telegramparser[5]);
                                    lastgpstelegram = telegram;
                                    return 1;


                                }


                            }

                            if (_telegramparser[0] == this._header )
                            {
                                if (_instrumenttype == "hipap" )
                                {
                                    int minsize = 2;

                                    // Fields 8 to 10 need at least two characters. Shorter ones,
                                    // and telegrams of other transponders, are skipped for the
                                    // next telegram. Fewer than 11 fields throws and counts as a
                                    // miss.
                                    if (_telegramparser[8].Length >= minsize
                                        && _telegramparser[9].Length >= minsize
                                        && _telegramparser[10].Length >= minsize)
                                    {
                                        if (_telegramparser[2] == Project.Transp_name)
                                        {
                                            _lasthipap_data.x = Double.Parse(_telegramparser[8], System.Globalization.CultureInfo.InvariantCulture);
                                            _lasthipap_data.y = Double.Parse(_telegramparser[9], System.Globalization.CultureInfo.InvariantCulture);
                                            _lasthipap_data.depth = Double.Parse(_telegramparser[10], System.Globalization.CultureInfo.InvariantCulture);
                                            _lasthipap_data.transp_name = _telegramparser[2];
                                            
                                            lasthipaptelegram = telegram;
                                            return 1;
                                        }
                                    }
                                }
                            }
                        }
                        // A chunk with no matching telegram still counts as success.
                        return 1;
                    }
                    catch (Exception e) 
                    {
                        // Parse errors share the miss counter with missing data, so repeated bad
                        // telegrams also trigger a reconnect.
                        int timeout = timeoutcheck();
                        if(timeout == -1)
                        {
                            txtbxoutput.AddLog("[" + DateTime.Now.ToString("HH:mm:ss") + "] " + conname + " communication error. Please, check the input signal and restart the connection.");
                            txtbxoutput.AddLog(e.Message + e.StackTrace);
                        }

                        return timeout;
                    }
                }
                else
                {
                    int timeout = timeoutcheck();
                    if (timeout == -1)
                    {
                        txtbxoutput.AddLog("[" + DateTime.Now.ToString("HH:mm:ss") + "] " + _conname + " Signal lost. Please check the connection and restart the connection.");
                    }


                    return timeout;
                }
            }
            int timeout2 = timeoutcheck();
            if (timeout2 == -1)
            {
                txtbxoutput.AddLog("[" + DateTime.Now.ToString("HH:mm:ss") + "] " + _conname + " connection lost. Please restart this process. ");
            }

            return timeout2;
        }
        /// <summary>
        /// Adds one miss and returns 1 while below the limit. At the limit it reconnects and
        /// returns 1 on success or -1 on failure. The counter is not reset here, so with
        /// Config.Tcptimeout at 5 the fifth consecutive miss, and every miss after it, reconnects
        /// until data arrives again.
        /// </summary>
        private Int32 timeoutcheck()
        {
            this._timeoutcount++;

            Frm_CommLog txtbxoutput = Application.OpenForms["Frm_CommLog"] as Frm_CommLog;

            if (_timeoutcount >= _maxtimeoutcount)
            {
                try
                {
                    this.StopInputCon();

                    if (this.StartInputCon())
                    {

                        return 1;
                    }
                    else
                    {
                        return -1;
                    }

                }
                catch
                {
                    txtbxoutput.AddLog("[" + DateTime.Now.ToString("HH:mm:ss") + "] " + conname + " Reconnection failed.");
                    return -1;
                }
            }
            else
            {

                return 1;
            }
        }

        /// <summary>
        /// Reads one chunk of at most 1024 bytes and decodes it as UTF-8. No partial telegram is
        /// kept, so one cut at the chunk edge is parsed as separate pieces.
        /// </summary>
        private String packagereceiver()
        {
            Byte[] strtemp;
            Byte[] strbytes = new Byte[1024];
            Int32 f_leitura = 0;
            Int32 f_extra = 0;

            f_leitura = this._networkstream.Read(strbytes, 0, strbytes.Length);
            String str = Encoding.UTF8.GetString(strbytes, 0, f_leitura);
            f_extra = this._tcpclient.Available - f_leitura;
            if (f_extra > 0)
            {
                strtemp = new Byte[f_extra];
                this._networkstream.Read(strtemp, 0, f_extra);
            }

            return str;
        }

        /// <summary>
        /// Converts ddmm.mmmm plus a hemisphere letter to signed decimal degrees: "2648.123456"
        /// with "S" gives -(26 + 48.123456/60) = -26.8020576. Every failure is rethrown as
        /// ArgumentException("Formato inválido"), which drops the specific message.
        /// </summary>
        public static double ConvertDDmmToDD(string coordenada, string hemisferio)
        {
            try
            {
                // Validação mais completa da entrada
                if (string.IsNullOrWhiteSpace(coordenada))
                {
                    throw new ArgumentException("Coordenada inválida.");
                }
                if (string.IsNullOrWhiteSpace(hemisferio))
                {
                    throw new ArgumentException("Hemisfério inválido.");
                }

                // Normaliza o hemisfério para maiúsculas e usa switch simplificado
                hemisferio = hemisferio.Trim().ToUpperInvariant(); // Usar Invariant é mais robusto para comparações de string

                // The hemisphere was trimmed and upper-cased, so " s" is accepted as south.
                int sinal;
                switch (hemisferio)
                {
                    case "N":
                    case "E":
                        sinal = 1;
                        break;
                    case "S":
                    case "W":
                        sinal = -1;
                        break;
                    default:
                        throw new ArgumentException("Hemisfério deve ser N, S, E ou W.");
                }

                // Remove espaços em branco que possam atrapalhar
                coordenada = coordenada.Trim();

                // Supondo que coordenada possa ser como "2648.123456" ou "22549.719376"

                // Encontrar a posição do ponto decimal
                int posPonto = coordenada.IndexOf('.');
                // Se não houver ponto decimal, ou se ele estiver muito cedo (impossível para DDM), retorna erro
                if (posPonto < 0 || posPonto < 2) // Precisa de pelo menos 2 dígitos antes do ponto para minutos
                {
                    throw new FormatException("Formato da coordenada inválido.");
                }

                // Minutes are the last two integer digits and the rest is degrees. With exactly
                // two digits before the point, no degree digits remain and parsing fails, so at
                // least three are needed.
                string parteInteira = coordenada.Substring(0, posPonto); // ex: "2648" ou "22549"
                string parteDecimal = coordenada.Substring(posPonto); // ex: ".123456" ou ".719376"

                // Os minutos são sempre os últimos dois dígitos da parte inteira
                string strMinutos = parteInteira.Substring(parteInteira.Length - 2); // ex: "48" ou "49"
                // Os graus são o restante
                string strGraus = parteInteira.Substring(0, parteInteira.Length - 2); // ex: "26" ou "225"

                // Converter strings para double, usando InvariantCulture é mais seguro
                // Usar NumberStyles.Any ou NumberStyles.Float pode ser usado para maior flexibilidade na conversão
                // Mas InvariantCulture geralmente resolve problemas de formato decimal
                double graus = double.Parse(strGraus, System.Globalization.CultureInfo.InvariantCulture);
                // Os minutos são a parte inteira de minutos mais a fração decimal da parte decimal
                // ex: "49" + ".719376" = "49.719376"
                double minutos = double.Parse(strMinutos + parteDecimal, System.Globalization.CultureInfo.InvariantCulture);

                double resultado = sinal * (graus + (minutos / 60.0));
                return resultado;
            }
            catch
            {
                throw new ArgumentException("Formato inválido");
            }
        }

        bool firstrun = true;


        public TCPcomSingle()
        {
            
           
        }

    }
}
