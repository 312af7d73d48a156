using System.Security.Cryptography.X509Certificates;

namespace SyraNor.Client.ElveRoClient
{
    /// <summary>
    /// Contract for sending one ElveRo request and receiving its response.
    /// </summary>
    public interface IClient
    {
        ElveRoResponse Execute(ElveRoRequest request);
    }
}
