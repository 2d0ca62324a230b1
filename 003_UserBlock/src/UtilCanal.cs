/*
 * Wraps the channel service for recording channels and keeps the channel list in a static cache
 * until a channel is registered.
 */
using Lansaro_Componentes.ObjetosDeNegocio;
using Lansaro_Componentes.Servicos;
using System;
using System.Collections.Generic;

class UtilCanal
{
    static ServicoDeCanal _ServicoDeCanal = null;
    static List<Canal> _ListaDeCanais = new List<Canal>();

    public static int ObtenhaNumeroCanalDeslocado(int PrimeiraLinha, int CanalReal)
    {
        // Adds both arguments and subtracts one, so swapping them gives the same value: 5 and 3
        // give 7.
        return PrimeiraLinha + CanalReal - 1; 
    }

    public static void CadastreCanalDeGravacao(int NumeroCanal, bool EstaAtivado)
    {
        // Clearing the cache makes the next CanalEstaAtivo call reload from the service, so it
        // sees the new state.
        _ListaDeCanais.Clear();
        ObtenhaServicoDeCanal().CadastreCanal(0, new Canal(NumeroCanal, 0, string.Empty, EstaAtivado, ""));
    }

    public static bool CanalEstaAtivo(int NumeroCanal)
    {
        try
        {
            if (_ListaDeCanais.Count <= 0)
                _ListaDeCanais = ObtenhaServicoDeCanal().ObtenhaTodosOsCanais();

            foreach (Canal canal in _ListaDeCanais)
            {
                if (canal.NumeroDoCanal == NumeroCanal)
                    return canal.EstaAtivo;
            }
        }
        catch (Exception)
        {
            // Unknown channels and errors both count as active. An empty list from the service is
            // fetched again on every call.
            return true;
        }

        return true;
    }

    static ServicoDeCanal ObtenhaServicoDeCanal()
    {
        if (_ServicoDeCanal == null)
            _ServicoDeCanal = new ServicoDeCanal();

        return _ServicoDeCanal;
    }
}
