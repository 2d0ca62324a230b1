/*
 * Controls the recording side of the Lansaro setup: it kills the processes of the executables
 * listed by the service manager, and it starts, stops and queries the Windows service
 * Lansaro_Gerenciador_Servicos. Each service call opens its own ServiceController and disposes it
 * in a finally block. Failures show a warning box instead of raising an exception.
 */
using Lansaro_Componentes.ObjetosDeNegocio;
using Lansaro_Componentes.Servicos;
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.ServiceProcess;

namespace UserBlock.Utilidades
{
    class UtilProcesso
    {
        static ServicoDeGerenciadorDeServicos _SrvGerenciador = null;

        public static void FinalizeTodosProcessosLansaro()
        {
            try
            {
                //Finaliza os processos em execução.
                Process[] Processos = null;
                // The service manager is created on first use and reused by later calls.
                List<ArquivoExeParaMonitoramento> ExecutaveisDoRastreio = ObtenhaServicoGerenciador().ObtenhaArquivosExeParaMonitoramento();

                foreach (ArquivoExeParaMonitoramento Exe in ExecutaveisDoRastreio)
                {
                    // GetProcessesByName takes the name without its extension, so "app.exe"
                    // becomes "app"; Replace removes every ".exe" in the name, not only a trailing
                    // one.
                    Processos = Process.GetProcessesByName(Exe.NomeDoArquivo.Replace(".exe", "").Trim());
                    foreach (Process Processo in Processos)
                        using (Processo)
                            Processo.Kill();
                }
            }
            catch (Exception)
            {
                UtilMsgBox.ExibaMsgAdvertencia("Não foi possivel parar os serviços de gravação da Lansaro, as configurações foram salvas com sucesso, porém é necessário que o serviço de gravação seja reiniciado, execute o configurador como administrador ou em caso de dúvidas entre em contato com suporte da Lansaro.");
            }
        }

        
        private static ServicoDeGerenciadorDeServicos ObtenhaServicoGerenciador()
        {
            if (_SrvGerenciador == null)
                _SrvGerenciador = new ServicoDeGerenciadorDeServicos();

            return _SrvGerenciador;
        }

        public static bool ServicoEstaEmExecucao()
        {
            ServiceController sc = new ServiceController("Lansaro_Gerenciador_Servicos");

            try
            {
                // Only Running counts as running; paused and pending states all read as not
                // running.
                switch (sc.Status)
                {
                    case ServiceControllerStatus.Running: return true;
                    case ServiceControllerStatus.Stopped: return false;
                    case ServiceControllerStatus.Paused: return false;
                    case ServiceControllerStatus.StopPending: return false;
                    case ServiceControllerStatus.StartPending: return false;
                    default: return false;
                }
            }
            catch (Exception)
            {
                // Any error while reading the status reports not running.
                return false;
            }
            finally
            {
                sc.Dispose();
                sc = null;
            }
        }

        public static bool ServicoEstaParado()
        {
            ServiceController sc = new ServiceController("Lansaro_Gerenciador_Servicos");

            try
            {
                switch (sc.Status)
                {
                    // Everything except Running counts as stopped, so StartPending also returns
                    // true here.
                    case ServiceControllerStatus.Running: return false;
                    case ServiceControllerStatus.Stopped: return true;
                    case ServiceControllerStatus.Paused: return true;
                    case ServiceControllerStatus.StopPending: return true;
                    case ServiceControllerStatus.StartPending: return true;
                    default: return true;
                }
            }
            catch (Exception)
            {
                // An unreadable status also returns false here, so ServicoEstaEmExecucao and
                // ServicoEstaParado can both be false at once.
                return false;
            }
            finally
            {
                sc.Dispose();
                sc = null;
            }
        }

        public static bool InicieServicoDeGravacao()
        {
            ServiceController sc = new ServiceController("Lansaro_Gerenciador_Servicos");

            try
            {
                TimeSpan timeout = TimeSpan.FromMilliseconds(2500);

                // An exception from Start or from the wait, including the wait passing 2500 ms,
                // goes to the catch, which shows the warning with the current Windows user name.
                sc.Start();
                sc.WaitForStatus(ServiceControllerStatus.Running, timeout);

                // Rechecks through ServicoEstaEmExecucao, which opens a second controller to read
                // a fresh status.
                return ServicoEstaEmExecucao();
            }
            catch (Exception)
            {
                UtilMsgBox.ExibaMsgAdvertencia(string.Format("Não foi possivel iniciar o serviço de gravação, verifique se o mesmo foi instalado ou se o usuário {0} possui privilégios de administrador.", Environment.UserName));
            }
            finally
            {
                sc.Dispose();
                sc = null;
            }

            // Reached only after the catch, because the try block always returns.
            return false;
        }

        public static bool PareServicoDeGravacao()
        {
            ServiceController sc = new ServiceController("Lansaro_Gerenciador_Servicos");

            try
            {
                TimeSpan timeout = TimeSpan.FromMilliseconds(2500);

                // Follows the start path: failing to stop, or not reaching Stopped within 2500 ms,
                // shows the warning and returns false.
                sc.Stop();
                sc.WaitForStatus(ServiceControllerStatus.Stopped, timeout);

                return ServicoEstaParado();
            }
            catch (Exception)
            {
                UtilMsgBox.ExibaMsgAdvertencia(string.Format("Não foi possivel parar o serviço de gravação, verifique se o mesmo foi instalado ou se o usuário {0} possui privilégios de administrador.", Environment.UserName));
            }
            finally
            {
                sc.Dispose();
                sc = null;
            }

            return false;
        }
    }
}
