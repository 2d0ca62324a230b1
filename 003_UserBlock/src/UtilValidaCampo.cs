/*
 * Input checks: text that is only whitespace counts as empty, and numeric means it parses as a
 * 32-bit integer.
 */
using System;

class UtilValidaCampo
{
    public static bool CampoEstaVazio(string Campo)
    {
        return String.IsNullOrEmpty( Campo.Trim() );
    }

    public static bool CampoEhNumerico(string Campo)
    {
        int num = 0;
        
        return Int32.TryParse(Campo, out num);
    }
}
