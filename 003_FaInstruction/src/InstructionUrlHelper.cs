/*
 * Builds links to instruction pages from an instruction id and optional version, edition, token
 * and product name kept in static properties. SetInstructionInfo stores all four values together,
 * and the public GetUrl later reads them and passes them with the id to the private builder.
 */
using System;
using System.Text;

namespace FaInstruction
{
    public class InstructionUrlHelper
    {
        private const string BASE_INSTRUCTION_URL = "https://instructions.example";

        /// <summary>
        /// Версия
        /// </summary>
        public static string Version { get; set; }

        /// <summary>
        /// Выпуск
        /// </summary>
        public static string Edition { get; set; }

        /// <summary>
        /// Токен
        /// </summary>
        public static string Token { get; set; }

        /// <summary>
        /// Имя продукта
        /// </summary>
        public static string ProductName { get; set; }

        /// <summary>
        /// Задать информацию для получения инструкции
        /// </summary>
        /// <param name="version"></param>
        /// <param name="edition"></param>
        /// <param name="token"></param>
        /// <param name="productName"></param>
        public static void SetInstructionInfo(string version = null, string edition = null, string token = null, string productName = null)
        {
            // Arguments left out default to null, so each call replaces all four stored values and
            // clears any not given.
            Edition = edition;
            Version = version;
            Token = token;
            ProductName = productName;
        }

        /// <summary>
        /// Получить ссылку на инструкцию
        /// </summary>
        /// <param name="instructionId">id инструкции</param>
        public static string GetUrl(InstructionUrlIds instructionId)
        {
            // The enum's numeric value is sent; RelocationOfTheWorkplace gives id=57.
            return GetUrl((int)instructionId, Version, Edition, Token, ProductName);
        }

        private static string GetUrl(int instructionId, string version = null, string edition = null, string token = null, string productName = null)
        {
            StringBuilder urlBuilder = new StringBuilder();
            urlBuilder.AppendFormat("{0}/ama.php?id={1}", BASE_INSTRUCTION_URL, instructionId);

            // Null or empty values are skipped, so their parameter never appears in the link.
            if (!string.IsNullOrEmpty(version))
                urlBuilder.AppendFormat("&version={0}", version);

            // Edition and product name are lowercased, while version and token are kept as given.
            if (!string.IsNullOrEmpty(edition))
                urlBuilder.AppendFormat("&edition={0}", edition.ToLower());

            if (!string.IsNullOrEmpty(token))
                urlBuilder.AppendFormat("&token={0}", token);

            if (!string.IsNullOrEmpty(productName))
                urlBuilder.AppendFormat("&product={0}", productName.ToLower());

            // With id 57, version "2.1" and edition "Pro", the result ends with
            // "ama.php?id=57&version=2.1&edition=pro".
            return urlBuilder.ToString();
        }
    }
}
