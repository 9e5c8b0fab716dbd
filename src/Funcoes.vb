Imports System.IO
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports MetroFramework

Module Funcoes

    Public UsuarioBd As String = "Elbera"
    Public SenhaBd As String = "<SENHA_BD>"

    <DllImport("gdi32", EntryPoint:="AddFontResource")> Public Function AddFontResource(ByVal lpFileName As String) As Integer
    End Function
    Public Declare Function SetComputerName Lib "Kernel32" Alias "SetComputerNameA" (ByVal lpcomputername As String) As Long
    'A funçao Pause usa o argumento Intervalo para pausar o processo pelos milesimos de segundos especificados.
    Public Sub Pause(ByVal Intervalo As Single)

        Intervalo = Intervalo * 1000 'Transforma o valor double em milesimos de segundos.
        Application.DoEvents()
        Threading.Thread.Sleep(Intervalo) 'passa para o threading o valor especificado.

    End Sub
    '#########################################################################

    '################## CRIAÇAO DE ATALHOS E EXECUTAVEIS #####################
    '/*******************************************************************
    '*** A funçao Cria Atalho é uma funçao utilizada para executar    ***
    '*** a configuraçao tanto para LOCAL ou ESTAÇAO                   ***
    '*** A funçao GeraPathIniciarEm foi criada para retornar o       ***
    '*** caminho do aplicativo para possibilitar o uso da funçao     ***
    '*** Cria atalho.                                                ***
    '*******************************************************************/
    Public Function GeraPathIniciarEm(ByVal CaminhoAtalho As String) As String
        'Variaveis\constantes'
        Dim barrainvertida As Integer = 0
        Dim PathIniciarEm As String = ""

        Try
            'A funçao InStrRev verifica se a string esta presente na string alvo e retorna o local na string em que ela foi encontrada.
            barrainvertida = InStrRev(CaminhoAtalho, "\")
            'A funçao Left retorna uma string contendo um número especificado de caracteres a partir do lado esquerdo da string.
            PathIniciarEm = Left(CaminhoAtalho, barrainvertida - 1)
        Catch ex As Exception
            'Caso encontre erros, irÁ exibir MsgBox.
            MetroMessageBox.Show(frmPrincipal, vbCrLf & ex.Message & vbCrLf & vbCrLf & "Favor contactar o responsável pelo aplicativo.", "JALVELIO - Função para gerar Path do Diretorio.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            PathIniciarEm = ""
        End Try
        'Retorna o caminho do aplicativo.
        Return (PathIniciarEm)

    End Function
    '################## CRIAÇAO DE ATALHOS E EXECUTAVEIS #####################
    '/*******************************************************************
    '*** A funçao ExcluiAtalhos é uma funçao utilizada para retirar   ***
    '*** acesso dos usuarios dos aplicativos.                         ***
    '*******************************************************************/
    'Chama a funçao para excluir os atalhos.
    Public Sub ExcluiAtalhos()
        'Variaveis\constantes'
        Dim shell As Object = CreateObject("WScript.Shell")
        Dim AreaTrabalhoUserPath As String = shell.specialFolders(4)
        Dim dirInfo As New System.IO.DirectoryInfo(AreaTrabalhoUserPath)
        Dim files() As System.IO.FileInfo = dirInfo.GetFiles("*.lnk")

        Try
            Dim TargetPath_Modified As String = ""

            For i As Integer = 0 To files.Count - 1


                'Atualiza target path string
                TargetPath_Modified = shell.CreateShortcut(files(i).FullName).TargetPath

                Select Case GeraNomeExecutavel(TargetPath_Modified)


                    Case "MBHSist.exe"

                        Kill(files(i).FullName)

                    Case "SngpcNet.exe"

                        Kill(files(i).FullName)

                    Case "NFEletronica.exe"
                        Kill(files(i).FullName)

                    Case "McEcf.exe"

                        Kill(files(i).FullName)

                End Select

            Next

        Catch ex As Exception
            'Caso encontre erros, irÁ exibir MsgBox.
            MetroMessageBox.Show(frmPrincipal, vbCrLf & ex.Message & vbCrLf & vbCrLf & "Favor contactar o responsável pelo aplicativo.", "JALVELIO - Função para criar atalho.", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    '/*******************************************************************
    '*** A função GeraNomeExecutavel foi criada para retornar o       ***
    '*** caminho do aplicativo para possibilitar o uso da funçao     ***
    '*** Exclui Atalhos.                                              ***
    '*******************************************************************/
    Private Function GeraNomeExecutavel(ByVal CaminhoAtalho As String) As String
        'Variaveis\constantes'
        Dim barrainvertida As Integer = 0
        Dim NomeExecutavel As String = ""

        Try
            'A funçao InStrRev verifica se a string esta presente na string alvo e retorna o local na string em que ela foi encontrada.
            barrainvertida = InStrRev(CaminhoAtalho, "\")
            'A funçao Mid retorna um número especificado de caracteres.
            NomeExecutavel = Mid(CaminhoAtalho, barrainvertida + 1, Len(CaminhoAtalho))
        Catch ex As Exception
            NomeExecutavel = ""
        End Try

        'Retorna o caminho do aplicativo.
        Return (NomeExecutavel)
    End Function
    '################## CRIAÇAO DE ATALHOS E EXECUTAVEIS #####################
    '/*******************************************************************
    '*** A funçao Cria Atalho é uma funçao utilizada para executar    ***
    '*** a configuraçao tanto para LOCAL ou ESTAÇAO                   ***
    '*******************************************************************/
    Public Function CriaAtalho(ByVal ListaAtalhos As Dictionary(Of String, String)) As Boolean
        'Variaveis\constantes'
        Dim AreaTrabalhoUserPath As String = ""
        Dim Resultado As Boolean = False
        Dim Atalho As IWshRuntimeLibrary.WshShortcut
        Dim Shell As IWshRuntimeLibrary.WshShell
        Dim ExePath As String = ""
        Dim IconPath As String = ""
        Dim IniciarEm As String = ""
        Dim DescricaoIcone As String = ""
        Dim ValorAtalho As String = ""

        'Chama a funçao para excluir os atalhos.
        ExcluiAtalhos()

        Try
            'Cria o objeto Shell.
            Shell = CType(CreateObject("WScript.Shell"), IWshRuntimeLibrary.WshShell)
            'A propriedade SpecialFolders do WshShell retorna o caminho do diretorio que estamos buscando.
            AreaTrabalhoUserPath = Shell.SpecialFolders(4)

            'Navega para cada item do dictionary.
            For Each DescItem As String In ListaAtalhos.Keys
                'Armazena o item desejado do dictionary na variavel 'ValorAtalho'.
                ValorAtalho = ListaAtalhos(DescItem)

                Select Case DescItem
                    Case "Farma"
                        DescricaoIcone = "JALVELIO Farma"
                        ExePath = ValorAtalho
                        IconPath = ExePath
                        IniciarEm = GeraPathIniciarEm(ValorAtalho)
                    Case "Shop"
                        DescricaoIcone = "JALVELIO Shop"
                        ExePath = ValorAtalho
                        IconPath = ExePath
                        IniciarEm = GeraPathIniciarEm(ValorAtalho)
                    Case "SNGPC"
                        DescricaoIcone = "JALVELIO SNGPC"
                        ExePath = ValorAtalho
                        IconPath = ExePath
                        IniciarEm = GeraPathIniciarEm(ValorAtalho)
                    Case "ECF"
                        DescricaoIcone = "JALVELIO ECF"
                        ExePath = ValorAtalho
                        IconPath = ExePath
                        IniciarEm = GeraPathIniciarEm(ValorAtalho)
                    Case "NFe"
                        DescricaoIcone = "JALVELIO NFe"
                        ExePath = ValorAtalho
                        IconPath = ExePath
                        IniciarEm = GeraPathIniciarEm(ValorAtalho)
                    Case "Backup"
                        DescricaoIcone = "JALVELIO Backup"
                        ExePath = ValorAtalho
                        IconPath = ExePath
                        IniciarEm = GeraPathIniciarEm(ValorAtalho)
                End Select

                Atalho = CType(Shell.CreateShortcut(AreaTrabalhoUserPath & "\" & DescricaoIcone & ".lnk"), IWshRuntimeLibrary.WshShortcut)
                Atalho.WorkingDirectory = IniciarEm
                Atalho.IconLocation = IconPath
                Atalho.TargetPath = ExePath
                Atalho.Save() 'Salva o atalho.

                'Retorna True. (Confirmaçao de que o metodo finalizou a criaçao com sucesso)
                Resultado = True

            Next

        Catch ex As Exception
            'Caso encontre erros, irÁ exibir MsgBox.
            MetroMessageBox.Show(frmPrincipal, vbCrLf & ex.Message & vbCrLf & vbCrLf & "Favor contactar o responsável pelo aplicativo.", "JALVELIO - Função para criar atalho.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Resultado = False
        End Try
        Return (Resultado)
    End Function
    'FUNÇÃO PARA CRIAR ATALHO NA INICIALIZAÇÃO
    Public Function CriaInicializar(ByVal ListaInicializar As Dictionary(Of String, String)) As Boolean

        Dim InicializarUserPath As String = ""
        Dim Resultado As Boolean = False
        Dim Atalho As IWshRuntimeLibrary.WshShortcut
        Dim Shell As IWshRuntimeLibrary.WshShell
        Dim ExePath As String = ""
        Dim IconPath As String = ""
        Dim IniciarEm As String = ""
        Dim DescricaoIcone As String = ""
        Dim ValorAtalho As String = ""

        Try
            'Cria o objeto Shell.
            Shell = CType(CreateObject("WScript.Shell"), IWshRuntimeLibrary.WshShell)
            'A propriedade SpecialFolders do WshShell retorna o caminho do diretorio que estamos buscando.
            InicializarUserPath = Shell.SpecialFolders(14)


            For Each DescItem As String In ListaInicializar.Keys
                'Armazena o item desejado do dictionary na variavel 'ValorAtalho'.
                ValorAtalho = ListaInicializar(DescItem)

                Select Case DescItem

                    Case "Backup"
                        DescricaoIcone = "JALVELIO - Backup"
                        ExePath = ValorAtalho
                        IconPath = ExePath
                        IniciarEm = GeraPathIniciarEm(ValorAtalho)

                        Atalho = CType(Shell.CreateShortcut(InicializarUserPath & "\" & DescricaoIcone & ".lnk"), IWshRuntimeLibrary.WshShortcut)
                        Atalho.WorkingDirectory = IniciarEm
                        Atalho.IconLocation = IconPath
                        Atalho.TargetPath = ExePath
                        Atalho.Save() 'Salva o atalho.

                        'Retorna True. (Confirmaçao de que o metodo finalizou a criaçao com sucesso)
                        Resultado = True

                End Select
            Next
        Catch ex As Exception
            'Caso encontre erros, irÁ exibir MsgBox.
            MetroMessageBox.Show(frmPrincipal, vbCrLf & ex.Message & vbCrLf & vbCrLf & "Favor contactar o responsável pelo aplicativo.", "JALVELIO - Função para criar atalho no inicializar", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Resultado = False
        End Try
        Return (Resultado)


    End Function
    '################## CONFIGURAçAO DE PADRAO DO WINDOWS ####################
    '/*******************************************************************
    '*** A funçao ConfiguraControledeUsuarios é uma funçao feita para ***
    '*** desabilitar o UAC (User Account Control) do Windows.         ***
    '*******************************************************************/
    'Windows vista ou superior, para desabilitar
    Public Function ConfiguraControledeUsuarios() As Boolean
        Try
            Registry.SetValue("HKEY_LOCAL_MACHINE\Software\Microsoft\Windows\CurrentVersion\Policies\System", "EnableLUA", "0", RegistryValueKind.DWord)
            Return True
        Catch ex As Exception
            MetroMessageBox.Show(frmPrincipal, vbCrLf & ex.Message & vbCrLf & vbCrLf & "Favor contactar o responsável pelo aplicativo.", "JALVELIO - Função para alterar Controle de usuários.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

    End Function
    '/*******************************************************************
    '*** A funçao ModoCompatibilidadeECF é uma funçao feita para      ***
    '*** desabilitar o modo Compatibilidade do Windows para o ECF.   ***
    '/*******************************************************************/
    Public Function ModoCompatibilidadeECF() As Boolean
        Try
            Registry.SetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows NT\CurrentVersion\AppCompatFlags\Layers", "C:\MCECF\McEcf.exe", "WINXPSP3", RegistryValueKind.String)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    '/*******************************************************************
    '*** A funçao ConfiguraFormatoDataHora é uma funçao feita para    ***
    '*** configurar data, hora e dias da semana e meses no formato   ***
    '*** do Brasil.                                                  ***
    '/*******************************************************************/
    Public Function ConfiguraFormatoDataHora() As Boolean
        Try
            Registry.SetValue("HKEY_CURRENT_USER\Control Panel\International", "iCountry", "55")
            '      '* test xxxxxxxxx: Preencher a quantidade de digitos que irá utilizar após a virgula.
            Registry.SetValue("HKEY_CURRENT_USER\Control Panel\International", "iCurrDigits", "2")
            '      '* test xxxxxxxxx: Preencher se o O símbolo de dinheiro estará antes ou depois do valor.
            Registry.SetValue("HKEY_CURRENT_USER\Control Panel\International", "iCurrency", "0")
            '      '* test xxxxxxxxx: Preencher com 1 se o formato Data Mês Ano. Preencher com 0 se o formato Mes Dia Ano.
            Registry.SetValue("HKEY_CURRENT_USER\Control Panel\International", "iDate", "1")
            Registry.SetValue("HKEY_CURRENT_USER\Control Panel\International", "iDigits", "2")
            '      '* test xxxxxxxxx: Primeiro dia semana (de 0 a 6, onde 0 é Segunda-feira e 6 é Domingo).
            Registry.SetValue("HKEY_CURRENT_USER\Control Panel\International", "iFirstDayOfWeek", "6")
            '      '* test xxxxxxxxx: Primeira semana do ano (de 0 a 3).
            Registry.SetValue("HKEY_CURRENT_USER\Control Panel\International", "iFirstWeekOfYear", "0")
            '      '* xxxxxxxxx: Ativa exibir zero antes de número decimal fracionário. 1 - Ativo, 0 - Inativo.
            Registry.SetValue("HKEY_CURRENT_USER\Control Panel\International", "iLZero", "1")
            '      '* xxxxxxxxx: Escolhe o tipo de medida Metrica ou Inglesa. 1 - Imperial, 0 - Métrica.
            Registry.SetValue("HKEY_CURRENT_USER\Control Panel\International", "iMeasure", "0")
            '      '* xxxxxxxxx: Padrão e cor para exibir moedas negativas. 0 - Aparece antes e todo em vermelho, 1 - Aparece depois e só aparece o sinal negativo em vermelho, 2 - Todo em vermelho e só aparece o sinal negativo em vermelho, 3 - Dentro de parênteses em vermelho, 4 - Dentro de parênteses, todo em vermelho, 5 - -1,1 (parênteses), 6 - 1,1-(parênteses e sinal negativo), 7 - 1,1-(Só sinal negativo), 8 - -1,1 (Tudo vermelho).
            Registry.SetValue("HKEY_CURRENT_USER\Control Panel\International", "iNegCurr", "0")
            '      '* test xxxxxxxxx: Cor e padrão para exibição de números negativos. 1 - ( A antes ), 2 - (A+vírgula+sinal+espaço), 3 - (A+sinal), 4 - (Tudo vermelho), 6 - (-A, parênteses), 7 - (Vírgula+sinal), 8 - (-vírgula, parênteses), 11 - (vírgula+sinal), 13 - (tudo vermelho).
            Registry.SetValue("HKEY_CURRENT_USER\Control Panel\International", "iNegNumber", "1")
            '      '* xxxxxxxxx: Tamanho do papel para impressora.
            Registry.SetValue("HKEY_CURRENT_USER\Control Panel\International", "iPaperSize", "9")
            Registry.SetValue("HKEY_CURRENT_USER\Control Panel\International", "iTime", "1")
            '      '* test xxxxxxxxx: Caracter separador de hora. 1 - Exibe AM ou PM, 0 - Exibe tempo da manhã ou tarde.
            Registry.SetValue("HKEY_CURRENT_USER\Control Panel\International", "iTimePrefix", "0")
            Registry.SetValue("HKEY_CURRENT_USER\Control Panel\International", "iTLZero", "1")
            '      '* Muda o 'locale' do SO (referência nas cartas do pessoal de vendas).
            Registry.SetValue("HKEY_CURRENT_USER\Control Panel\International", "Locale", "00000416")
            '      '* Muda o 'locale' do SO (referência nas cartas do pessoal de vendas).
            Registry.SetValue("HKEY_CURRENT_USER\Control Panel\International", "LocaleName", "pt-BR")
            Registry.SetValue("HKEY_CURRENT_USER\Control Panel\International", "NumShape", "1")
            '      '* xxxxxxxxx: Exibe meio dia?
            Registry.SetValue("HKEY_CURRENT_USER\Control Panel\International", "s1159", "")
            Registry.SetValue("HKEY_CURRENT_USER\Control Panel\International", "s2359", "")
            '      '* xxxxxxxxx: Identifica País e moeda utilizada.
            Registry.SetValue("HKEY_CURRENT_USER\Control Panel\International", "sCountry", "Brasil")
            '      '* test xxxxxxxxx: Identifica Símbolo utilizado para moedas.
            Registry.SetValue("HKEY_CURRENT_USER\Control Panel\International", "sCurrency", "R$ ")

            '      '* test xxxxxxxxx: Símbolo separador de data (4 de outubro de 2005 = 10/4/2005).
            Registry.SetValue("HKEY_CURRENT_USER\Control Panel\International", "sDate", "/")
            '      '* test xxxxxxxxx: Caracter separador de decimais.
            Registry.SetValue("HKEY_CURRENT_USER\Control Panel\International", "sDecimal", ",")
            Registry.SetValue("HKEY_CURRENT_USER\Control Panel\International", "sGrouping", "3;0")
            '      '* xxxxxxxxx: Identifica idioma português do Brasil.
            Registry.SetValue("HKEY_CURRENT_USER\Control Panel\International", "sLanguage", "PTB")
            '      '* xxxxxxxxx: Caracter separador de listas.
            Registry.SetValue("HKEY_CURRENT_USER\Control Panel\International", "sList", ";")
            '      '* xxxxxxxxx: Formato da data longa.
            Registry.SetValue("HKEY_CURRENT_USER\Control Panel\International", "sLongDate", "dddd, d' de 'MMMM' de 'yyyy")
            '      '* test xxxxxxxxx: Caracter separador de decimais para valores de moedas.
            Registry.SetValue("HKEY_CURRENT_USER\Control Panel\International", "sMonDecimalSep", ",")
            Registry.SetValue("HKEY_CURRENT_USER\Control Panel\International", "sMonGrouping", "3;0")
            '      '* test xxxxxxxxx: Caracter separador de milhar para valores de moedas.
            Registry.SetValue("HKEY_CURRENT_USER\Control Panel\International", "sMonThousandSep", ".")
            Registry.SetValue("HKEY_CURRENT_USER\Control Panel\International", "sNativeDigits", "0123456789")
            '      '* test xxxxxxxxx: Símbolo que representa números negativos.
            Registry.SetValue("HKEY_CURRENT_USER\Control Panel\International", "sNegativeSign", "-")
            '      '* test xxxxxxxxx: Símbolo que representa números positivos.
            Registry.SetValue("HKEY_CURRENT_USER\Control Panel\International", "sPositiveSign", "")
            '      '* test xxxxxxxxx: Formato da data curta.
            Registry.SetValue("HKEY_CURRENT_USER\Control Panel\International", "sShortDate", "dd/MM/yyyy")
            '      '* test xxxxxxxxx: Formato da hora curta.
            Registry.SetValue("HKEY_CURRENT_USER\Control Panel\International", "sShortTime", "HH:mm")
            '      '* test xxxxxxxxx: Caracter separador de milhar para valores de números (exceto valores de moedas).
            Registry.SetValue("HKEY_CURRENT_USER\Control Panel\International", "sThousand", ".")
            '      '* test xxxxxxxxx: Caracter separador de hora.
            Registry.SetValue("HKEY_CURRENT_USER\Control Panel\International", "sTime", ":")
            '      '* test xxxxxxxxx: Formato da hora longa.
            Registry.SetValue("HKEY_CURRENT_USER\Control Panel\International", "sTimeFormat", "HH:mm:ss")
            '      '* test xxxxxxxxx: Formato ano e mês.
            Registry.SetValue("HKEY_CURRENT_USER\Control Panel\International", "sYearMonth", "MMMM' de 'yyyy")

            Return True
        Catch ex As Exception
            MetroMessageBox.Show(frmPrincipal, vbCrLf & ex.Message & vbCrLf & vbCrLf & "Favor contactar o responsável pelo aplicativo.", "JALVELIO - Função para padronizar formato de data e hora.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

    End Function
    '/*******************************************************************
    '*** A funçao ConfiguraFirewall é uma funçao feita para ativar o  ***
    '*** firewall do Windows e realizar as exceções necessárias.      ***
    '/*******************************************************************/
    Public Function ConfiguraFirewall() As Boolean
        Try
            '('########## ATIVA FIREWALL DO WINDOWS ##########
            '('## Requer Windows Xp Service Pack 2 ou superior  ##
            Shell("netsh advfirewall set all state on", AppWinStyle.Hide, True)
            '('########## LIMPEZA DE POSSIVEIS REGRAS ANTERIORES ##########
            Shell("netsh advfirewall firewall delete rule name=""PortaSql1666""", AppWinStyle.Hide, True)
            Shell("netsh advfirewall firewall delete rule name=""PortaSql1433""", AppWinStyle.Hide, True)
            Shell("netsh advfirewall firewall delete rule name=""PermitirTermServer""", AppWinStyle.Hide, True)
            Shell("netsh advfirewall firewall delete rule name=""PermitirVncViewer""", AppWinStyle.Hide, True)
            '('########## CRIAÇÃO DE EXCEÇÕES ##########
            Shell("netsh advfirewall firewall add rule name=PortaSql1666 dir=in action=allow protocol=TCP localport=1666", AppWinStyle.Hide, True)
            Shell("netsh advfirewall firewall add rule name=PortaSql1666 dir=out action=allow protocol=TCP localport=1666", AppWinStyle.Hide, True)
            Shell("netsh advfirewall firewall add rule name=PortaSql1433 dir=in action=allow protocol=TCP localport=1433", AppWinStyle.Hide, True)
            Shell("netsh advfirewall firewall add rule name=PortaSql1433 dir=out action=allow protocol=TCP localport=1433", AppWinStyle.Hide, True)
            '('## ATIVAÇÃO RDP ##
            Shell("netsh advfirewall firewall add rule name=PermitirTermServer dir=in program=C:\Suporte\Termserver.exe  action=allow", AppWinStyle.Hide, True)
            Shell("netsh advfirewall firewall add rule name=PermitirTermServer dir=out program=C:\Suporte\Termserver.exe  action=allow", AppWinStyle.Hide, True)
            '('## ATIVAÇÃO VNC ##
            Shell("netsh advfirewall firewall add rule name=PermitirVncViewer dir=in program=C:\Suporte\vncviewer.exe  action=allow", AppWinStyle.Hide, True)
            Shell("netsh advfirewall firewall add rule name=PermitirVncViewer dir=out program=C:\Suporte\vncviewer.exe  action=allow", AppWinStyle.Hide, True)


            Return True

        Catch ex As Exception
            'Caso encontre erros, irÁ exibir MsgBox.
            MetroMessageBox.Show(frmPrincipal, vbCrLf & ex.Message & vbCrLf & vbCrLf & "Favor contactar o responsável pelo aplicativo.", "JALVELIO - Função para configurar Firewall", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function
    '################## COMPARTILHAMENTOS DO WINDOWS ##########################
    '/*******************************************************************
    '*** A funçao ConfiguraCompartilhamentoServidor é utilizada para  ***
    '*** gerar ou apenas atualizar os compartilhamentos de redes      ***
    '*** locais para o computador no qual esta sendo executada.      ***
    '/*******************************************************************/
    Public Function ConfiguraCompartilhamentoServidor(ByVal Compartilhamentos As Dictionary(Of String, String)) As Boolean
        Try
            '('########## REMOÇÃO DOS COMPARTILHAMENTOS PADRÕES DO WINDOWS ##########
            Shell("net share MBHSist /delete", AppWinStyle.Hide, True)
            Shell("net share MCSngpc /delete", AppWinStyle.Hide, True)
            Shell("net share MCBkp /delete", AppWinStyle.Hide, True)
            Shell("net share MCUtil /delete", AppWinStyle.Hide, True)
            Shell("net share C /delete", AppWinStyle.Hide, True)
            Shell("net share Users /delete", AppWinStyle.Hide, True)

            '«««««ACRESCENTAR EXCEÇÃO PARA COMPARTILHAMENTO DOS DEMAIS DIRETÓRIOS»»»»»»
            '«««««MBHSist»»»»»»»
            If (Compartilhamentos.ContainsKey("Farma") Or Compartilhamentos.ContainsKey("Shop")) Then
                Shell("net share MBHSist=C:\MBHSist /grant:Todos,Change", AppWinStyle.Hide, True)
            End If
            '«««««MCSngpc»»»»»»»
            If (Compartilhamentos.ContainsKey("SNGPC")) Then
                Shell("net share MCSngpc=C:\MCSngpc /grant:Todos,Change", AppWinStyle.Hide, True)
            End If
            '«««««MCutil»»»»»»»
            Shell("net share MCUtil=C:\MCutil /grant:Todos,Change", AppWinStyle.Hide, True)

            Return True

        Catch ex As Exception
            MetroMessageBox.Show(frmPrincipal, vbCrLf & ex.Message & vbCrLf & vbCrLf & "Favor contactar o responsável pelo aplicativo.", "JALVELIO - Função para Compartilhar diretorios Servidor.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function
    Public Function ConfiguraCompartilhamentoBackup() As Boolean
        Try
            '('########## REMOÇÃO DOS COMPARTILHAMENTOS PADRÕES DO WINDOWS ##########
            Shell("net share MCBkp /delete", AppWinStyle.Hide, True)
            Shell("net share MCBkp=C:\MCBkp /grant:Todos,Change", AppWinStyle.Hide, True)

            Return True
        Catch ex As Exception
            MetroMessageBox.Show(frmPrincipal, vbCrLf & vbCrLf & ex.Message & vbCrLf & vbCrLf & "Favor contactar o responsável pelo aplicativo.", "JALVELIO - Função para compartilhar diretorio de Backup.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function
    Public Function ConfiguraCompartilhamentoTerminal() As Boolean
        Try
            '('########## REMOÇÃO DOS COMPARTILHAMENTOS PADRÕES DO WINDOWS ##########
            Shell("net share MBHSist /delete", AppWinStyle.Hide, True)
            Shell("net share MCSngpc /delete", AppWinStyle.Hide, True)
            Shell("net share MCBkp /delete", AppWinStyle.Hide, True)
            Shell("net share MCUtil /delete", AppWinStyle.Hide, True)
            Shell("net share C /delete", AppWinStyle.Hide, True)
            Shell("net share Users /delete", AppWinStyle.Hide, True)

            '«««««MCutil»»»»»»»
            Shell("net share MCUtil=C:\MCutil /grant:Todos,Change", AppWinStyle.Hide, True)
            '«««««MCBkp»»»»»»»
            Shell("net share MCBkp=C:\MCBkp /grant:Todos,Change", AppWinStyle.Hide, True)

            Return True
        Catch ex As Exception
            MetroMessageBox.Show(frmPrincipal, vbCrLf & vbCrLf & ex.Message & vbCrLf & vbCrLf & "Favor contactar o responsável pelo aplicativo.", "JALVELIO - Função para compartilhar diretorio Terminal.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function
    Public Function ConfiguraOpcoesEnergia() As Boolean
        Try
            'TIRAR A OPCAO DESLIGAR DISCO APOS (MIN)
            Shell("POWERCFG /CHANGE monitor-timeout-ac 0", AppWinStyle.Hide, True)
            Shell("POWERCFG /CHANGE monitor-timeout-dc 0", AppWinStyle.Hide, True)
            Shell("POWERCFG /CHANGE disk-timeout-ac 0", AppWinStyle.Hide, True)
            Shell("POWERCFG /CHANGE disk-timeout-dc 0", AppWinStyle.Hide, True)
            'TIRAR A OPCAO SUSPENDER APOS (MIN)
            Shell("POWERCFG /CHANGE standby-timeout-ac 0", AppWinStyle.Hide, True)
            Shell("POWERCFG /CHANGE standby-timeout-dc 0", AppWinStyle.Hide, True)
            'TIRAR A OPCAO HIBERNAR APOS (MIN)
            Shell("POWERCFG /CHANGE hibernate-timeout-ac 0", AppWinStyle.Hide, True)
            Shell("POWERCFG /CHANGE hibernate-timeout-dc 0", AppWinStyle.Hide, True)

            Return True
        Catch ex As Exception
            MetroMessageBox.Show(frmPrincipal, vbCrLf & ex.Message & vbCrLf & vbCrLf & "Favor contactar o responsável pelo aplicativo.", "JALVELIO - Função para alterar opções de energia.", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Return False
        End Try
    End Function
    Public Function ConfiguraSegurancaDiscoLocal() As Boolean
        Try
            'ALTERA PERMISSÃO EM PASTAS DO APLICATIVO
            Shell("ICACLS C:\MBHSist /GRANT Todos:(CI)(OI)F", AppWinStyle.Hide, True)
            Shell("ICACLS C:\MCSngpc /GRANT Todos:(CI)(OI)F", AppWinStyle.Hide, True)
            Shell("ICACLS C:\MCecf /GRANT Todos:(CI)(OI)F", AppWinStyle.Hide, True)
            Shell("ICACLS C:\MCutil /GRANT Todos:(CI)(OI)F", AppWinStyle.Hide, True)
            Shell("ICACLS C:\MCBkp /GRANT Todos:(CI)(OI)F", AppWinStyle.Hide, True)

            Shell("ICACLS C:\ /GRANT ""Usuários autenticados"":(CI)(OI)M", AppWinStyle.Hide, True)
            Shell("ICACLS C:\ /GRANT Usuários:(CI)(OI)M", AppWinStyle.Hide, True)
            Shell("ICACLS C:\ /GRANT Sistema:(CI)(OI)F", AppWinStyle.Hide, True)
            Shell("ICACLS C:\ /GRANT Administradores:(CI)(OI)F", AppWinStyle.Hide, True)

            Return True
        Catch ex As Exception
            MetroMessageBox.Show(frmPrincipal, vbCrLf & ex.Message & vbCrLf & vbCrLf & "Favor contactar o responsável pelo aplicativo.", "JALVELIO - Função para alterar segurança do disco local.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function
    '################## INSTALAÇÃO DO SQL SERVER 2008 R2 #######################################
    Public Function InstalaSQLNativeClient() As Boolean
        Dim MSIPath As String = ""
        Try
            Dim Comando As String = ""

            If Environment.Is64BitOperatingSystem Then

                MSIPath = Application.StartupPath & "\Sqlncli64\Setup.msi"

                If (System.IO.File.Exists(MSIPath)) Then
                    Comando = "msiexec /package """ & MSIPath & """ /QN IACCEPTSQLNCLILICENSETERMS=YES"
                Else
                    Return False
                End If
            Else
                MSIPath = Application.StartupPath & "\Sqlncli32\Setup.msi"
                If (System.IO.File.Exists(MSIPath)) Then
                    Comando = "msiexec /package """ & MSIPath & """ /QN IACCEPTSQLNCLILICENSETERMS=YES"
                Else
                    Return False
                End If
            End If

            Shell(Comando, AppWinStyle.Hide, True)

            Return True

        Catch ex As Exception
            MetroMessageBox.Show(frmPrincipal, vbCrLf & ex.Message & vbCrLf & vbCrLf & "Favor contactar o responsável pelo aplicativo.", "JALVELIO - Função para instalar Native Client.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function
    Public Function InstalaSQLServer() As Boolean

        Try
            Dim Comando As String = ""
            Dim Diretorio As String = ""
            Dim DiretorioSsms As String = ""

            If Environment.Is64BitOperatingSystem Then
                DiretorioSsms = "C:\Program Files (x86)\Microsoft SQL Server\100\Tools\Binn\VSShell\Common7\IDE\Ssms.exe"
            Else
                DiretorioSsms = "C:\Program Files\Microsoft SQL Server\100\Tools\Binn\VSShell\Common7\IDE\Ssms.exe"
            End If
            If (System.IO.File.Exists(DiretorioSsms)) Then
                MetroMessageBox.Show(frmPrincipal, vbCrLf & "O aplicativo Microsoft SQL Server já esta instalado." & vbCrLf & vbCrLf & "Favor contactar o responsável pelo aplicativo.", "JALVELIO - Função para Instalar SQL Server.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return True
            End If

            If Environment.Is64BitOperatingSystem Then
                Diretorio = Application.StartupPath
                Comando = Diretorio & "\Server64\setup.exe /QS /ACTION=Install /SkipRules=RebootRequiredCheck /IACCEPTSQLSERVERLICENSETERMS=True /INSTANCENAME=MSSQLSERVER /SQLSVCACCOUNT=""NT AUTHORITY\Network Service"" /SQLSVCStartupType=Automatic /AddCurrentUserAsSqlAdmin /ENABLERANU=1 /hideconsole /SECURITYMODE=SQL /SAPWD=" & SenhaBd & " /AGTSVCSTARTUPTYPE=Manual /NPENABLED=1 /TCPENABLED=1 /FEATURES=SQLEngine,SSMS"

            Else
                Diretorio = Application.StartupPath
                Comando = Diretorio & "\Server32\setup.exe /QS /ACTION=Install /SkipRules=RebootRequiredCheck /IACCEPTSQLSERVERLICENSETERMS=True /INSTANCENAME=MSSQLSERVER /SQLSVCACCOUNT=""NT AUTHORITY\Network Service"" /SQLSVCStartupType=Automatic /AddCurrentUserAsSqlAdmin /ENABLERANU=1 /hideconsole /SECURITYMODE=SQL /SAPWD=" & SenhaBd & " /AGTSVCSTARTUPTYPE=Manual /NPENABLED=1 /TCPENABLED=1 /FEATURES=SQLEngine,SSMS"
            End If

            Shell(Comando, AppWinStyle.Hide, True)

            Return True

        Catch ex As Exception
            MetroMessageBox.Show(frmPrincipal, vbCrLf & ex.Message & vbCrLf & vbCrLf & "Favor contactar o responsável pelo aplicativo.", "JALVELIO - Função para Instalar SQL Server.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

    End Function
    '################## INSTALAR ARQUIVOS EXTRAS #######################################
    '/*******************************************************************
    '*** A funçao RegistraDLL é utilizada para registrar as dlls      ***
    '*** necessarias nas maquinas.                                    ***
    '/*******************************************************************/
    Public Function RegistraDLL(ByVal Diretorio As String) As List(Of String)

        Dim Erros As New List(Of String)
        Dim dirInfo As New DirectoryInfo(Diretorio)
        Dim fileInfo() As FileInfo
        Dim i As Integer = 0
        Dim FullPathOriginal As String = ""
        Dim FullPathDestino As String = ""

        'Pega todos os arquivos do diretório, buscando qualquer extensão
        fileInfo = dirInfo.GetFiles

        Try
            For i = 0 To fileInfo.Count - 1
                FullPathOriginal = fileInfo(i).FullName
                'Veirifica a versão do windows para indicar o destino
                If Environment.Is64BitOperatingSystem Then
                    'Windows 64 bits
                    FullPathDestino = "C:\Windows\SysWOW64\" & fileInfo(i).Name
                Else
                    'Windows 32 bits
                    FullPathDestino = "C:\Windows\System32\" & fileInfo(i).Name
                End If

                Try
                    'Verifica se o arquivo já existe
                    If (System.IO.File.Exists(FullPathDestino)) Then
                        'Caso exista, exclui
                        System.IO.File.Delete(FullPathDestino)
                    End If
                    'Move o arquivo para o destino
                    System.IO.File.Move(FullPathOriginal, FullPathDestino)

                Catch ex As Exception
                    Erros.Add("Ocorreu um erro ao mover a dll " & FullPathOriginal & ". Erro registrado: " & ex.Message)
                End Try

                Shell("regsvr32 /s """ & FullPathDestino & """", AppWinStyle.Hide, True)
            Next

        Catch ex As Exception
            Erros.Add("Ocorreu um erro ao registrar a dll " & FullPathOriginal & ". Erro registrado: " & ex.Message)
        End Try

        Return Erros
    End Function
    '################## INSTALAÇÃO DE FONTES ##########################################
    '/*******************************************************************
    '*** A funçao InstalaFonte é utilizada para instalar as fontes    ***
    '*** necessarias para o uso.                                      ***
    '/*******************************************************************/
    Public Function InstalaFonte(ByVal Diretorio As String) As List(Of String)

        Dim Erros As New List(Of String)
        Dim dirInfo As New DirectoryInfo(Diretorio)
        Dim fileInfo() As FileInfo
        Dim i As Integer = 0
        Dim Rtn As Integer
        Dim FullPathOriginal As String = ""
        Dim FullPathDestino As String = ""

        'Pega todos os arquivos do diretório, buscando qualquer extensão
        fileInfo = dirInfo.GetFiles

        Try
            For i = 0 To fileInfo.Count - 1
                Rtn = -2
                Try
                    FullPathOriginal = fileInfo(i).FullName
                    FullPathDestino = "C:\Windows\Fonts\" & fileInfo(i).Name

                    If (System.IO.File.Exists(FullPathDestino)) Then
                        System.IO.File.Delete(FullPathDestino)
                    End If

                    System.IO.File.Move(FullPathOriginal, FullPathDestino)

                    Rtn = AddFontResource(FullPathDestino)

                    If Rtn = 0 Then
                        Erros.Add("Ocorreu um erro ao instalar a fonte " & FullPathDestino)
                    Else
                        'Registra a fonte para que seja carregada também após reiniciar o Windows.
                        Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows NT\CurrentVersion\Fonts", Path.GetFileNameWithoutExtension(fileInfo(i).Name), fileInfo(i).Name)
                    End If

                Catch ex As Exception
                    Erros.Add("Ocorreu um erro ao instalar a fonte " & FullPathDestino & ". Erro registrado: " & ex.Message)
                End Try
            Next

        Catch ex As Exception
            Erros.Add("Ocorreu um erro ao instalar a fonte " & FullPathDestino & ". Erro registrado: " & ex.Message)
        End Try

        Return Erros
    End Function
    '##################################################################################
    '/*******************************************************************
    '*** A funçao DllImpressora é utilizada para salvar as dlls       ***
    '*** necessarias para o uso do ECF.                               ***
    '/*******************************************************************/
    Public Function DllImpressora(ByVal Diretorio As String) As List(Of String)

        Dim Erros As New List(Of String)
        Dim dirInfo As New DirectoryInfo(Diretorio)
        Dim fileInfo() As FileInfo
        Dim i As Integer = 0
        Dim FullPathOriginal As String = ""
        Dim FullPathDestino As String = ""

        fileInfo = dirInfo.GetFiles

        Try
            For i = 0 To fileInfo.Count - 1
                Try
                    FullPathOriginal = fileInfo(i).FullName

                    If Environment.Is64BitOperatingSystem Then
                        'Windows 64 bits
                        FullPathDestino = "C:\Windows\SysWOW64\" & fileInfo(i).Name
                    Else
                        'Windows 32 bits
                        FullPathDestino = "C:\Windows\System32\" & fileInfo(i).Name
                    End If


                    If (System.IO.File.Exists(FullPathDestino)) Then
                        System.IO.File.Delete(FullPathDestino)
                    End If

                    System.IO.File.Move(FullPathOriginal, FullPathDestino)


                Catch ex As Exception
                    Erros.Add("Ocorreu um erro ao mover a dll" & FullPathDestino & ". Erro registrado: " & ex.Message)
                End Try
            Next

        Catch ex As Exception
            Erros.Add(" - Ocorreu um erro ao mover a dll" & FullPathDestino & ". Erro registrado: " & ex.Message)
        End Try

        Return Erros
    End Function
    '################## INSTALAÇÃO BANCO DE DADOS #########################################
    '/*******************************************************************
    '*** A funçao AtualizaUsuarioSQL é utilizada para atualizar os    ***
    '*** usuários dos SQLServer para as senhas padrões.               ***
    '*** Caso o SQLserver não esteja com a senha padram, solicita    ***
    '*** para ser redefinida.                                        ***
    '/*******************************************************************/
    Public Function AtualizaUsuarioSQL() As Boolean
        Dim oOperacoes As New OperacoesBd("LocalHost", "master", UsuarioBd, SenhaBd)

        oOperacoes.AlteraConexao("Data Source=LocalHost;Initial Catalog=master;User Id=" & UsuarioBd & ";Password=" & SenhaBd & "")
        If oOperacoes.ConectaSql = True Then

            CriaUsuarioSuporte(oOperacoes)
            ExcluirLogonsWindows(oOperacoes)

            Return True
        Else
            oOperacoes.AlteraConexao("Data Source = LocalHost ;Initial Catalog = master ;User Id = SA;Password = " & SenhaBd & "")
            'Tenta logar no sistema com o usuário sa (usuário padrão)
            If oOperacoes.ConectaSql = True Then
                AtualizaDadosUsuario(SenhaBd, oOperacoes)
                CriaUsuarioSuporte(oOperacoes)
                ExcluirLogonsWindows(oOperacoes)
                Return True
            Else
                oOperacoes.AlteraConexao("Data Source = LocalHost ;Initial Catalog = master ;User Id = SA ;Password = <SENHA_PADRAO>")
                'Tenta logar no sistema com o usuário sa (usuário padrão)
                If oOperacoes.ConectaSql = True Then
                    AtualizaDadosUsuario("<SENHA_PADRAO>", oOperacoes)
                    CriaUsuarioSuporte(oOperacoes)
                    ExcluirLogonsWindows(oOperacoes)
                    Return True
                Else
                    MetroMessageBox.Show(frmPrincipal, vbCrLf & "Não foi possível atualizar os dados do usuário do SQL Server." & vbCrLf & vbCrLf & "Favor contactar o responsável pelo aplicativo.", "JALVELIO", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return False
                End If
            End If
        End If
    End Function
    Private Sub AtualizaDadosUsuario(ByVal pSenhaAtual As String, ByVal BancoAtual As OperacoesBd)
        Dim sql As String = ""

        sql = "ALTER LOGIN SA WITH NAME = [" & Replace(UsuarioBd, "]", "]]") & "]"
        BancoAtual.ExecutaSqlRet(sql)

        BancoAtual.AlteraConexao("Data Source = LocalHost ;Initial Catalog = master ;User Id = " & UsuarioBd & " ;Password = " & pSenhaAtual & "")

        sql = "ALTER LOGIN [" & Replace(UsuarioBd, "]", "]]") & "] WITH PASSWORD = '" & Replace(SenhaBd, "'", "''") & "';"
        BancoAtual.ExecutaSqlRet(sql)
    End Sub
    Private Sub CriaUsuarioSuporte(ByVal BancoAtual As OperacoesBd)
        Dim sql As String = ""

        BancoAtual.AlteraConexao("Data Source = LocalHost ;Initial Catalog = MCDados ;User Id = " & UsuarioBd & " ;Password = " & SenhaBd & "")
        ' Teste se encontra aplicativo JalveLio instalado
        sql = "SELECT Geral FROM Parametros"
        sql = BancoAtual.ExecutaSqlRet(sql)
        If Len(sql) > 0 Then
            ' Somente remove suporte se instalar o JalveLio
            BancoAtual.AlteraConexao("Data Source = LocalHost ;Initial Catalog = MCDados ;User Id = " & UsuarioBd & " ;Password = " & SenhaBd & "")
            'Exclui o usuário de suporte no banco de dados, através de comando SQL.
            sql = "sp_dropuser 'SuporteElbera'"
            BancoAtual.ExecutaSqlRet(sql)

            BancoAtual.AlteraConexao("Data Source = LocalHost ;Initial Catalog = master ;User Id = " & UsuarioBd & " ;Password = " & SenhaBd & "")
            'Exclui o LOGIN do usuário de suporte, através de comando SQL.
            sql = "DROP LOGIN SuporteElbera"
            BancoAtual.ExecutaSqlRet(sql)

            sql = "CREATE LOGIN SuporteElbera WITH PASSWORD = '<SENHA_PADRAO>',DEFAULT_DATABASE = MCDados"
            BancoAtual.ExecutaSqlRet(sql)

            BancoAtual.AlteraConexao("Data Source = LocalHost ;Initial Catalog = MCDados ;User Id = " & UsuarioBd & " ;Password = " & SenhaBd & "")
            'Atribui o USER ao Login que acabou de ser criado.
            sql = "CREATE USER SuporteElbera FOR LOGIN SuporteElbera;"
            BancoAtual.ExecutaSqlRet(sql)
            'Concede permissões ao USER que acabou de ser criado.
            sql = "GRANT SELECT TO SuporteElbera;"
            BancoAtual.ExecutaSqlRet(sql)
        End If
    End Sub
    Private Sub ExcluirLogonsWindows(ByVal BancoAtual As OperacoesBd)
        Dim sql As String = ""

        BancoAtual.AlteraConexao("Data Source = LocalHost ;Initial Catalog = master ;User Id = " & UsuarioBd & " ;Password = " & SenhaBd & "")
        'Exclui o LOGIN do sistema usado para se conectar no servidor do SQL
        sql = "DROP LOGIN [##MS_PolicyEventProcessingLogin##]"
        BancoAtual.ExecutaSqlRet(sql)
        sql = "DROP LOGIN [##MS_PolicyTsqlExecutionLogin##]"
        BancoAtual.ExecutaSqlRet(sql)

        sql = "DROP LOGIN [AUTORIDADE NT\SISTEMA]"
        BancoAtual.ExecutaSqlRet(sql)

        sql = "DROP LOGIN [BUILTIN\Usuários]"
        BancoAtual.ExecutaSqlRet(sql)

        sql = "DROP LOGIN [NT SERVICE\MSSQLSERVER]"
        BancoAtual.ExecutaSqlRet(sql)

        sql = "DROP LOGIN [" & Replace(Environment.MachineName, "]", "]]") & "\" & Replace(Environment.UserName, "]", "]]") & "]"
        BancoAtual.ExecutaSqlRet(sql)
    End Sub
    'Anexar Banco de Dados MCDados
    Public Function AnexarBancoDeDados() As Boolean
        Dim oSql As New OperacoesBd("LocalHost", "master", UsuarioBd, SenhaBd)
        Dim Pasta As String = ""
        Dim Opcao As String = "" 'Restaurar ou Anexar
        If (VerificaEstrutura(oSql)) Then
            MetroMessageBox.Show(frmPrincipal, vbCrLf & "Já existe um banco de dados MCDados anexado.", "JALVELIO", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return True
        End If
        Opcao = "Anexar"
        RetornaOpcao(Pasta, Opcao)
        If Opcao = "Erro" Then
            MetroMessageBox.Show(frmPrincipal, vbCrLf & "O arquivo 'C:\MBHSist\MCDados.mdf' ou 'C:\MCSngpc\MCDados.mdf' não foi encontrado.", "JALVELIO", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Else
            'Configura a connection string de acordo com os dados proxy
            oSql.AlteraConexao("Data Source = Localhost ;Initial Catalog = master ;User Id = " & UsuarioBd & " ;Password = " & SenhaBd & "")
            'Tenta logar no sistema com o usuário proxy
            If oSql.ConectaSql Then
                Return AnexaBd(Pasta, oSql)
            Else
                MetroMessageBox.Show(frmPrincipal, vbCrLf & "Não foi possível conectar ao serviço do SQL Server. As definições de usuário podem estar desatualizadas." & vbCrLf & vbCrLf & "Favor contactar o responsável pelo aplicativo.", "JALVELIO", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        End If
    End Function
    Public Function RestaurarBancoDeDados() As Boolean
        Dim oSql As New OperacoesBd("LocalHost", "master", UsuarioBd, SenhaBd)
        Dim Pasta As String = ""
        Dim Opcao As String = "" 'Restaurar ou Anexar
        If (VerificaEstrutura(oSql)) Then
            MetroMessageBox.Show(frmPrincipal, vbCrLf & "Já existe um banco de dados MCDados anexado.", "JALVELIO", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return True
        End If
        Opcao = "Restaurar"
        RetornaOpcao(Pasta, Opcao)
        If Opcao = "Erro" Then
            MetroMessageBox.Show(frmPrincipal, vbCrLf & "O arquivo 'C:\MBHSist\MCDadosBackup.bak' ou 'C:\MCSngpc\MCDadosBackup.bak' não foi encontrado.", "JALVELIO", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Else
            'Configura a connection string de acordo com os dados proxy
            oSql.AlteraConexao("Data Source = Localhost ;Initial Catalog = master ;User Id = " & UsuarioBd & " ;Password = " & SenhaBd & "")
            'Tenta logar no sistema com o usuário proxy
            If oSql.ConectaSql Then
                Return RestauraBd(Pasta, oSql)
            Else
                MetroMessageBox.Show(frmPrincipal, vbCrLf & "Não foi possível conectar ao serviço do SQL Server. As definições de usuário podem estar desatualizadas." & vbCrLf & vbCrLf & "Favor contactar o responsável pelo aplicativo.", "JALVELIO", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        End If
    End Function
    Private Sub RetornaOpcao(ByRef Pasta As String, ByRef Tipo As String)

        If Tipo = "Anexar" Then
            If System.IO.File.Exists("C:\MBHSist\MCDados.mdf") Then
                Pasta = "MBHSist"
                Tipo = "Anexar"
            ElseIf System.IO.File.Exists("C:\MCSngpc\MCDados.mdf") Then
                Pasta = "MCSngpc"
                Tipo = "Anexar"
            Else
                Pasta = "Erro"
                Tipo = "Erro"
            End If
        ElseIf Tipo = "Restaurar" Then
            If System.IO.File.Exists("C:\MBHSist\MCDadosBackup.bak") Then
                Pasta = "MBHSist"
                Tipo = "Restaurar"
            ElseIf System.IO.File.Exists("C:\MCSngpc\MCDadosBackup.bak") Then
                Pasta = "MCSngpc"
                Tipo = "Restaurar"
            Else
                Pasta = "Erro"
                Tipo = "Erro"

            End If
        Else
            Pasta = "Erro"
            Tipo = "Erro"
        End If
    End Sub

    Private Function AnexaBd(ByVal vPastaSistema As String, ByVal BancoAtual As OperacoesBd) As Boolean
        BancoAtual.AlteraConexao("Data Source = Localhost ;Initial Catalog = master ;User Id = " & UsuarioBd & " ;Password = " & SenhaBd & "")
        Dim sql As String = "sp_attach_db 'MCDados', 'C:\" & vPastaSistema & "\MCDados.mdf'"
        BancoAtual.ExecutaSqlRet(sql)
        CriaUsuarioSuporte(BancoAtual)
        Return VerificaEstrutura(BancoAtual)
    End Function
    Private Function RestauraBd(ByVal vPastaSistema As String, ByVal BancoAtual As OperacoesBd) As Boolean
        BancoAtual.AlteraConexao("Data Source = LocalHost ;Initial Catalog = master ;User Id = " & UsuarioBd & " ;Password = " & SenhaBd & "")
        Dim sql As String = "RESTORE DATABASE MCDados " & _
                            "FROM DISK= N'C:\" & vPastaSistema & "\MCDadosBackup.bak' " & _
                                "WITH FILE = 1, " & _
                                "MOVE N'MCDados_Data' TO N'C:\" & vPastaSistema & "\MCDados.mdf', " & _
                                "MOVE N'MCDados_Log' TO N'C:\" & vPastaSistema & "\MCDados_Log.ldf'," & _
                            "NOUNLOAD, " & _
                            "REPLACE, " & _
                            "STATS = 10"
        BancoAtual.ExecutaSqlRet(sql)
        CriaUsuarioSuporte(BancoAtual)
        Return VerificaEstrutura(BancoAtual)
    End Function
    Private Function VerificaEstrutura(ByVal BancoAtual As OperacoesBd) As Boolean
        BancoAtual.AlteraConexao("Data Source = Localhost ;Initial Catalog = MCDados ;User Id = " & UsuarioBd & " ;Password = " & SenhaBd & "")
        Dim Sql As String = ""
        Dim Estrutura As Boolean = False
        Dim tbl As New DataTable
        Try
            Dim Cont As Integer = 0
            Do
                Pause(0.5)
                Sql = "SELECT name FROM sysobjects WHERE name='Produto'"
                tbl = BancoAtual.RetornaTable(Sql)
                If tbl.Rows.Count > 0 Then
                    Return True
                Else
                    Estrutura = False
                End If
                Cont = Cont + 1
            Loop While Cont <= 60

        Catch ex As Exception
            Return False
        End Try
        Return Estrutura
    End Function

    Public Function ExecutarAdm(ByVal vPathArquivo As String) As Boolean
        Dim Proc As Process = Nothing
        Dim Executa As New ProcessStartInfo
        Executa.FileName = vPathArquivo

        If Not Environment.OSVersion.Version.Major < 6 Then
            Executa.Verb = "runas"
        End If
        Executa.Arguments = ""
        Executa.WindowStyle = ProcessWindowStyle.Hidden
        Executa.UseShellExecute = True

        Try
            Proc = Process.Start(Executa)
            Return True
        Catch ex As Exception
            Return False
        Finally
            If Not Proc Is Nothing Then
                Proc.Dispose()
            End If
        End Try
    End Function
End Module
