namespace GALRIRIX.Web {
    #region Using

    using System;
    using System.Text;
    using System.Drawing;
    using System.Xml;
    using System.Windows.Forms;
    using System.Collections;
    using System.Collections.Specialized;
    using GALRIRIX.Common;
    using GALRIRIX.AMA.Common;

    #endregion

    /// <summary>
    /// Сервис обновления данных с веб-сайта по заданному URL
    /// Вся структура формирования URL и обработки результата определяется webNewsInfo
    /// </summary>
    public class WebNews {

        #region Fields

        /// <summary>
        /// This is set only by Init. The public constructor does not touch it, so extra WebNews
        /// objects are independent of Instance.
        /// </summary>
        private static WebNews _instance = null;
        private WebNewsInfo _webNewsInfo;

        #endregion

        #region Instance & Constructor

        /// <summary>
        /// конструктор
        /// </summary>
        /// <param name="webNewsInfo"></param>
        public WebNews(WebNewsInfo webNewsInfo) {
            _webNewsInfo = webNewsInfo;
        }

        /// <summary>
        /// Ссылка на текущий экземпляр
        /// </summary>
        public static WebNews Instance {
            get {
                return _instance;
            }
        }

        /// <summary>
        /// последний номер сообщения, взаимодействующий напрямую с реестром
        /// </summary>
        public static int LastMessageNumber {
            get {
                return StringUtil.ParseInt(SysUtils.ReadFromHKCU(_lastMessNumRegKey, "last_message_num"));
            }
            set {
                SysUtils.WriteToHKCU(_lastMessNumRegKey, "last_message_num", value.ToString());
            }
        }
	
        #endregion
        #region Public members

        /// <summary>
        /// Инициализирует экзмепляр класса новостного провайдера, 
        /// вся структура которого описывается webNewsInfo
        /// </summary>
        /// <param name="webNewsInfo"></param>
        public static void Init(WebNewsInfo webNewsInfo) {
            // Each call replaces the shared instance. Instance stays null until Init has run.
            _instance = new WebNews(webNewsInfo);
        }

        /// <summary>CheckWebNews with the proxy port apart (0: none).</summary>
        public IList CheckWebNews(bool useProxy, string proxyServer, int proxyPort, string proxyLogin, string proxyPassword, ref int lastNumber) {
            return CheckWebNews(useProxy, proxyPort > 0 ? proxyServer + ":" + proxyPort : proxyServer, proxyLogin, proxyPassword, ref lastNumber);
        }

        /// <summary>
        /// Читает XML формата новостей с заданного URL и возвращает список сообщений WebNew
        /// </summary>
        /// <param name="useProxy">Использоватьли прокси</param>
        /// <param name="proxyServer">Имя проксис-сервера</param>
        /// <param name="proxyLogin">Логин</param>
        /// <param name="proxyPassword">Пароль</param>
        /// <param name="lastNumber">Номер последнего сообщения</param>
        /// <returns>список сообщений - WebNew</returns>
        public IList CheckWebNews(bool useProxy, string proxyServer, string proxyLogin, string proxyPassword, ref int lastNumber) { 
            IList news = new ArrayList();
            // When the connection check fails, no request is sent and an empty list comes back.
            if (!Connection.Instance.IsAvailable(useProxy, proxyServer, proxyLogin, proxyPassword)) {
                return news;
            }

            // For POST, ToString() yields the address with a trailing "/" instead of a query. The
            // arguments and the file go in the request body instead.
            string newsString = _webNewsInfo.IsPOST ? Connection.Instance.GetString(_webNewsInfo.ToString(), _webNewsInfo.BuildPOSTNameValueCollection(), _webNewsInfo.Files)
                                                    : Connection.Instance.GetString(_webNewsInfo.ToString());
            // An empty reply is treated as "no news": the empty list is returned and lastNumber
            // stays unchanged.
            if (newsString == string.Empty) {
                return news;
            }
            System.IO.TextReader reader = new System.IO.StringReader(newsString);

            XmlTextReader xtr = new XmlTextReader(reader);
            // Clearing the resolver stops the parser from fetching any DTD or external entity that
            // the reply names, so parsing never makes further network or file requests.
            xtr.XmlResolver = null;
            // The reader expects a fixed layout: news > messages > message* (title, body,
            // important), then message_num, then images > image*. Any other order or a missing
            // element throws XmlException out of this method.
            xtr.ReadStartElement(NODE_ROOT);
            xtr.ReadStartElement(NODE_MESSAGES);
            // MoveToContent() skips whitespace, and the loop stops at the first node not named
            // message, normally the closing messages tag.
            while (xtr.MoveToContent() == XmlNodeType.Element && xtr.LocalName == NODE_MESSAGE) {
                xtr.ReadStartElement(NODE_MESSAGE);
                // C# evaluates arguments left to right, so title, body and important must appear
                // in that order inside each message. Only the exact text "true" marks a message
                // important; "True" or "1" give false.
                news.Add(new WebNew(xtr.ReadElementString(NODE_MESSAGE_TITLE), xtr.ReadElementString(NODE_MESSAGE_BODY), xtr.ReadElementString(NODE_MESSAGE_IMPORTANT) == "true"));
                // Optional, in this order: is_voting ("true" marks a vote) and active_to (a date).
                if (xtr.IsStartElement(NODE_MESSAGE_VOTING)) ((WebNew)news[news.Count - 1]).IsVoting = xtr.ReadElementString() == "true";
                if (xtr.IsStartElement(NODE_MESSAGE_ACTIVE_TO)) ((WebNew)news[news.Count - 1]).ActiveTo = xtr.ReadElementString();
                xtr.ReadEndElement();
            }
            xtr.ReadEndElement();
            // lastNumber is written only when parsing reaches this point. After an early return or
            // an exception it keeps the caller's value.
            lastNumber = StringUtil.ParseInt(xtr.ReadElementString(NODE_MESSAGE_NUM));
            xtr.ReadStartElement(NODE_IMAGES);
            IList images = new ArrayList();
            while (xtr.MoveToContent() == XmlNodeType.Element && xtr.LocalName == NODE_IMAGE) {
                images.Add(xtr.ReadElementString(NODE_IMAGE));
            }
            // Images are saved before the closing tags are read, so a malformed end of the reply
            // can still leave files on disk.
            LoadImages(images);
            xtr.ReadEndElement();
            xtr.ReadEndElement();
            return news;
        }

        /// <summary>
        /// Запустить страничку по заданному URL целиком в настройках новостей 
        /// показа всех новостей.
        /// Если страниичка или сервис недоступны, покажет сообщение
        /// </summary>
        /// <param name="useProxy">Использоватьли прокси</param>
        /// <param name="proxyServer">Имя проксис-сервера</param>
        /// <param name="proxyLogin">Логин</param>
        /// <param name="proxyPassword">Пароль</param>
        public void ReadAllNews(bool useProxy, string proxyServer, string proxyLogin, string proxyPassword) {
            string url = _webNewsInfo.GetAllNewsString();
            string result = Connection.Instance.GetString(url);
            // The page is fetched once only to check that it answers. An empty reply shows a
            // warning and the browser is not opened.
            if (result == string.Empty) {
                Alert.Warning(null, "Сервис новостей в данный момент не доступен.\r\nПопробуйте прочесть новости позднее.");
                return;
            }
            WinAPIWrapper.ShellExecute(url);
        }
	
        #endregion

        #region Private members

        //Загрузка картинок во временную папку приложения
        private void LoadImages(IList imageURLs) {
            string appDataDirectory = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData);
            string downloadPath = System.IO.Path.Combine(appDataDirectory, @"ExampleVendor\SRO\tmp");
            if (!System.IO.Directory.Exists(downloadPath)) {
                System.IO.Directory.CreateDirectory(downloadPath);
            }
            Image image = null;
            string currentImagePath = "";
            foreach (string imageURL in imageURLs) {
                image = Connection.Instance.GetImage(imageURL);
                // Images that Connection returns as null are skipped without notice. A file with
                // the same name is overwritten by the newer image.
                if (image != null) {
                    currentImagePath = System.IO.Path.GetFullPath(System.IO.Path.Combine(downloadPath, GetImageName(imageURL)));
                    // Paths that resolve outside the download folder are skipped. A URL ending in
                    // "/" gives an empty name; that path equals the folder itself, which lacks the
                    // trailing separator and so is skipped too.
                    if (!IsInsideFolder(currentImagePath, downloadPath)) {
                        continue;
                    }
                    image.Save(currentImagePath);
                }
            }
        }

        //проверить, что путь находится внутри заданной папки
        private static bool IsInsideFolder(string fullPath, string folder) {
            // The trailing separator stops a sibling folder from passing as a prefix. For example,
            // "...\tmp2\a.png" does not start with "...\tmp\". The comparison ignores case, as
            // Windows paths do.
            string root = System.IO.Path.GetFullPath(folder).TrimEnd(System.IO.Path.DirectorySeparatorChar, System.IO.Path.AltDirectorySeparatorChar)
                          + System.IO.Path.DirectorySeparatorChar;
            return fullPath.StartsWith(root, StringComparison.OrdinalIgnoreCase);
        }

        //получить имя файла - изображения из его URL
        private string GetImageName(string imageURL) {
            // When there is no "/", LastIndexOf returns -1 and the whole string is used as the
            // name.
            return imageURL.Substring(imageURL.LastIndexOf("/") + 1);
        }

        /// <summary>
        /// Обновяет значение до-определенного в настройках аргумента
        /// </summary>
        /// <param name="argumentName">имя аргумента</param>
        /// <param name="value">новое значение</param>
        public void UpdateArgumentValue(string argumentName, string value) {
             _webNewsInfo.UpdateArgumentValue(argumentName, value);
        }
	
        #endregion

        #region Node names

        //имена атрибутов изображения
        private static string NODE_ROOT = "news";
        private static string NODE_IMAGE = "image";
        private static string NODE_IMAGES = "images";

        //имена атрибутов сообщения
        private static string NODE_MESSAGE = "message";
        private static string NODE_MESSAGES = "messages";
        private static string NODE_MESSAGE_NUM = "message_num";
        private static string NODE_MESSAGE_BODY = "body";
        private static string NODE_MESSAGE_TITLE = "title";
        private static string NODE_MESSAGE_IMPORTANT = "important";
        private static string NODE_MESSAGE_VOTING = "is_voting";
        private static string NODE_MESSAGE_ACTIVE_TO = "active_to";

        //ключ в реестре, отвечающий за последнее прочитанное сообщение
        private static string _lastMessNumRegKey = string.Format(@"SOFTWARE\{0}\{1}\{2}", 
                                                                Application.CompanyName, 
                                                                Application.ProductName, Application.ProductVersion.Substring(0, 3));

        #endregion
    }

    /// <summary>
    /// Описательная структура, всей структуры определения провайдера новостей.
    /// содержит способ посылки запроса провайдеру (POST, GET), 
    /// основной URL, префикс для получения последних и всех новостей,
    /// а также коллекцию Arguments - мемберов класса WebNewsArgumentInfo.
    /// Таким образом, собирается URL нужного формата. Зная формат ответа, мы можем распарсить 
    /// результат и отобразить его на форме.
    /// </summary>
    public class WebNewsInfo {

        #region Fields

        private bool _isPOST;
        private string _mainURL = string.Empty;
        private string _getLastPrefix = string.Empty;
        private string _getAllPrefix = string.Empty;
        private IList _arguments = new ArrayList();
        /// <summary>
        /// The empty array default lets BuildPOSTNameValueCollection read Length without a null
        /// check. Setting Files to null breaks that.
        /// </summary>
        private string[] _files = new string[0];
	
        #endregion
        #region Instance & Constructors

        /// <summary>
        /// Конструктор
        /// </summary>
        /// <param name="mainURL">основной URL</param>
        /// <param name="getLastPrefix">URL для получения последних новостей (приставка к основному)</param>
        /// <param name="getAllPrefix">URL для получения всех новостей (приставка к основному)</param>
        /// <param name="arguments">Коллекция аргументов запроса</param>
        public WebNewsInfo(string mainURL, string getLastPrefix, string getAllPrefix,
                             IList arguments) : this(mainURL, getLastPrefix, getAllPrefix, arguments , false) {
        }
	
        /// <summary>
        /// Конструктор
        /// </summary>
        /// <param name="mainURL">основной URL</param>
        /// <param name="getLastPrefix">URL для получения последних новостей (приставка к основному)</param>
        /// <param name="getAllPrefix">URL для получения всех новостей (приставка к основному)</param>
        /// <param name="arguments">Коллекция аргументов запроса</param>
        /// <param name="isPOST">Пост-ли запрос</param>
        public WebNewsInfo(string mainURL, string getLastPrefix, string getAllPrefix, IList arguments, bool isPOST) {
            _mainURL = mainURL;
            _getAllPrefix = getAllPrefix;
            _getLastPrefix = getLastPrefix;
            // The list is stored by reference, so later changes to it by the caller affect the
            // URLs and POST data that are built.
            _arguments = arguments;
            _isPOST = isPOST;
        }
	
        #endregion

        #region Public members

        /// <summary>
        /// Указывает, что запрос является пост-запросом
        /// </summary>
        public bool IsPOST {
            get {
                return _isPOST;
            }
        }

        /// <summary>
        /// Возвращает или задает загружаемые на сервер файлы. 
        /// Поддерживается только по одному файлу (коллекция нужна для возможной поддержки нескольких файлов в будущем)
        /// Будет действовать только если IsPOST = true
        /// </summary>
        public string[] Files {
            get {
                return _files;
            }
            set {
                _files = value;
            }
        }

        /// <summary>
        /// Вернуть URL последних новостей
        /// </summary>
        /// <returns>URL последних новостей</returns>
        public override string ToString() {
            return BuildURL(false);
        }

        /// <summary>
        /// Вернуть URL всех новостей
        /// </summary>
        /// <returns>URL  всех новостей</returns>
        public string GetAllNewsString() {
            return BuildURL(true);
        }

        //построить строку нужном формата для запроса на сервер. isAll указывает, все ли новости.
        private string BuildURL(bool isAll) {
            StringBuilder address = new StringBuilder(_mainURL);
            address.AppendFormat("{0}?", isAll ? _getAllPrefix : _getLastPrefix);
            if (_isPOST && !isAll) {
                address.Replace("?", "/", address.Length - 1, 1);
            } else {
                BuildArgumentsPart(address);
            }
            return address.ToString().TrimEnd(new char[] { '&' });
        }

        //построить аргументы
        private void BuildArgumentsPart(StringBuilder address) {
            foreach (WebNewsArgumentInfo argumentInfo in _arguments) {
                // Empty values are left out of the request. A null value is not equal to
                // string.Empty, so it is not skipped here.
                if (argumentInfo.Value == string.Empty) {
                    continue;
                }
                // Name and value are inserted as they are, so any characters that need encoding
                // must already be encoded.
                address.AppendFormat("{0}={1}&", argumentInfo.Name, argumentInfo.Value);
            }
        }

        /// <summary>
        /// Вернуть построенную структуру пар ключ-значение, необходимую при выполнении POST-запроса к серверу
        /// </summary>
        /// <returns>Построенную структуру пар ключ-значение, необходимую при выполнении POST-запроса к серверу</returns>
        public NameValueCollection BuildPOSTNameValueCollection() {
            NameValueCollection collection = new NameValueCollection();
            if (_files.Length > 0) {
                // Only the first file is described, and by its bare name with the directory
                // removed. With an empty array no fileName key is sent.
                collection.Add("fileName", System.IO.Path.GetFileName(_files[0]));
            }
            foreach (WebNewsArgumentInfo argumentInfo in _arguments) {
                // The same rule as in the query string applies: arguments with empty values are
                // not posted.
                if (argumentInfo.Value == string.Empty) {
                    continue;
                }
                collection.Add(argumentInfo.Name, argumentInfo.Value);
            }
            return collection;
        }

        /// <summary>
        /// Обновить значение аргумента
        /// </summary>
        /// <param name="argumentName">Имя аргумента (сообщение об ошибке)</param>
        /// <param name="value">Новое значение аргумента</param>
        public void UpdateArgumentValue(string argumentName, string value) {
            foreach (WebNewsArgumentInfo argumentInfo in _arguments) {
                // Every argument with a matching name is updated, and the comparison is
                // case-sensitive. An unknown name changes nothing.
                if (argumentInfo.Name == argumentName) {
                    argumentInfo.Value = value;
                }
            }
        }
	
        #endregion
    }

    /// <summary>
    /// Описательная структура аргумента GET-запроса
    /// </summary>
    public class WebNewsArgumentInfo {

        #region Fields

        private string _name = string.Empty;
        private string _value = string.Empty;
	
        #endregion

        #region Instance & Constructors

        /// <summary>
        /// Конструктор по умолчанию
        /// </summary>
        /// <param name="name">Имя аргумента</param>
        /// <param name="value">Значение аргумента</param>
        public WebNewsArgumentInfo(string name, string value) {
            _name = name;
            _value = value;
        }
	
        #endregion

        #region Public members

        /// <summary>
        /// Возвращает Имя аргумента (приставки)
        /// </summary>
        public string Name {
            get {
                return _name;
            }
        }

        /// <summary>
        /// Возвращает -  задает Значение аргумента
        /// </summary>
        public string Value {
            get {
                return _value;
            }
            set {
                _value = value;
            }
        }
	
        #endregion
    }

    /// <summary>
    /// Хранит данные о сообщении 
    /// </summary>
    public class WebNew {

        #region Fields

        private string _title = string.Empty;
        private string _body = string.Empty;
        private bool _isImportant;
	
        #endregion
        #region Instance & Constructors

        /// <summary>
        /// Конструктор по умолчанию
        /// </summary>
        /// <param name="title">Заголовок сообщения</param>
        /// <param name="body">Текст сообщения</param>
        /// <param name="isImportant">Важное ли сообщение</param>
        public WebNew(string title, string body, bool isImportant) {
            _title = title;
            _body = body;
            _isImportant = isImportant;
        }

        #endregion

        #region Public members

        /// <summary>
        /// Возвращает заголовок сообщения
        /// </summary>
        public string Title {
            get {
                return _title;
            }
        }

        /// <summary>
        /// Возвращает - задает текст сообщения
        /// </summary>
        public string Body {
            get {
                return _body;
            }
            set {
                _body = value;
            }
        }

        /// <summary>
        /// Возвращает значенеи - важное ли сообщение
        /// </summary>
        public bool IsImportant {
            get {
                return _isImportant;
            }
        }

        /// <summary>Whether the message is a vote.</summary>
        public bool IsVoting { get; set; }

        /// <summary>Date up to which the message is shown, as the server wrote it; "" when none.</summary>
        public string ActiveTo { get; set; } = string.Empty;
 
        #endregion
    }
}
