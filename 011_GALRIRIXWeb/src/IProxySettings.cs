/*
 * Declares proxy settings: whether a proxy is used, its server and port, and whether it needs a
 * login and password.
 */
namespace GALRIRIX.Web {
    /// <summary>
    /// Описательный интерфейс, определяющий настройки прокси-сервера
    /// </summary>
    public interface IProxySettings {
        bool IsProxyUse { get; set; }
        string ProxyServer { get; set; }
        string ProxyPort { get; set; }
        bool IsProxyAuthorization { get; set; }
        string ProxyLogin { get; set; }
        string ProxyPassword { get; set; }
        /// <summary>
        /// The only read-only member, so implementers derive it.
        /// </summary>
        string ProxyServerReadable { get; }
    }
}
