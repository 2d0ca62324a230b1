using Lansaro_Componentes;
using System;
using System.IO;
using Xunit;

/// <summary>
/// UtilCanal sobre a tabela canal; usa só os canais 801 a 899.
/// </summary>
public class UtilCanalTests : IDisposable
{
    public UtilCanalTests() { ApagueCanais(); }

    public void Dispose() { ApagueCanais(); }

    static void ApagueCanais()
    {
        using (ConexaoGenerica Conexao = new ConexaoGenerica(""))
            Conexao.ExecuteSql("DELETE FROM canal WHERE numero_canal BETWEEN @p0 AND @p1", 801, 899);
    }

    [Fact]
    public void CanalCadastradoEhLidoPeloCacheEDesconhecidoContaComoAtivo()
    {
        UtilCanal.CadastreCanalDeGravacao(801, true);
        UtilCanal.CadastreCanalDeGravacao(802, false);
        Assert.True(UtilCanal.CanalEstaAtivo(801));
        Assert.False(UtilCanal.CanalEstaAtivo(802));
        Assert.True(UtilCanal.CanalEstaAtivo(899));

        // Cadastrar de novo esvazia o cache: a leitura seguinte vê a mudança.
        UtilCanal.CadastreCanalDeGravacao(801, false);
        Assert.False(UtilCanal.CanalEstaAtivo(801));
    }

    [Fact]
    public void ServicoComFalhaContaComoAtivo()
    {
        UtilCanal.CadastreCanalDeGravacao(803, false);
        // Sem o arquivo de configurações a conexão não abre e o serviço falha.
        string Config = Path.Combine(Path.GetDirectoryName(typeof(ConexaoGenerica).Assembly.Location), "Lansaro.config");
        File.Move(Config, Config + ".fora");
        try
        {
            Assert.True(UtilCanal.CanalEstaAtivo(803));
        }
        finally
        {
            File.Move(Config + ".fora", Config);
        }
    }
}
