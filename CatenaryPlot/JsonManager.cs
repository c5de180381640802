/*
 * Keeps string fields in a flat JSON object on disk. JsonDataWriter loads the file or an empty
 * object, copies each top-level property into a new buffer with the chosen field replaced or
 * appended, then overwrites the file. JsonDataReader parses the file and returns one field,
 * falling back to "0" on most failures. The file is the only state the two static methods share.
 */
using System.Text;
using System.Text.Json;

namespace CatenaryPlot
{
    internal class JsonManager
    {
        public static void JsonDataWriter(string snValue, String filePath, String fieldname )
        {
            

            try
            {
                // Carregar o JSON existente ou criar um objeto vazio se o arquivo não existir
                JsonElement existingData;
                if (File.Exists(filePath))
                {
                    existingData = JsonDocument.Parse(File.ReadAllText(filePath)).RootElement;
                }
                else
                {
                    existingData = JsonDocument.Parse("{}").RootElement;
                }

                // Criar um novo objeto JSON para escrita
                using var memoryStream = new MemoryStream();
                using var jsonWriter = new Utf8JsonWriter(memoryStream);

                jsonWriter.WriteStartObject();

                // Percorrer o JSON existente e preencher o novo
                bool existingField = false;
                foreach (var property in existingData.EnumerateObject())
                {
                    // Matching ignores case, but the value is rewritten under fieldname's spelling
                    // in the same position: {"SN":"1","a":2} with fieldname "sn" and value "5"
                    // becomes {"sn":"5","a":2}.
                    if (property.Name.Equals(fieldname, StringComparison.OrdinalIgnoreCase))
                    {
                        jsonWriter.WriteString(fieldname, snValue);
                        existingField = true;
                    }
                    else
                    {
                        property.WriteTo(jsonWriter);
                    }
                }

                // Adicionar o campo se não existir
                if (!existingField)
                {
                    jsonWriter.WriteString(fieldname, snValue);
                }

                jsonWriter.WriteEndObject();
                // Flush moves buffered output into memoryStream; without it ToArray could miss the
                // end of the object.
                jsonWriter.Flush();

                // Escrever o JSON atualizado no arquivo
                string updatedJson = Encoding.UTF8.GetString(memoryStream.ToArray());
                File.WriteAllText(filePath, updatedJson);
            }
            catch (Exception ex)
            {
                // Any failure, including a root that is not a JSON object, reaches the caller as a
                // plain Exception carrying only the original message.
                throw new Exception("Erro ao adicionar ou atualizar campo no arquivo JSON: " + ex.Message);
            }
        }

        public static string JsonDataReader(string filePath, String fieldname)
        {
            try
            {
                if (!File.Exists(filePath))
                {
                    throw new FileNotFoundException("Arquivo JSON não encontrado: " + filePath);
                }

                using var document = JsonDocument.Parse(File.ReadAllText(filePath));
                var root = document.RootElement;

                // Tentar obter o campo
                if (root.TryGetProperty(fieldname, out var snElement))
                {
                    // TryGetProperty is case-sensitive, unlike the writer, so a field written as
                    // "sn" is not found as "SN".
                    return snElement.GetString();
                }
                else
                {
                    throw new KeyNotFoundException($"Campo 'SN' não encontrado no arquivo JSON.");
                }
            }
            catch (JsonException ex)
            {
                throw new Exception("Erro ao processar o arquivo JSON: " + ex.Message);
            }
            catch (Exception)
            {
                // A missing file, a missing field or a non-string value all end here and return
                // "0"; only malformed JSON reaches the caller.
                return "0".ToString();
                
            }
        }
    }
}
