#!/bin/bash
# Builds the program, its stand-ins and the tests, starts the SQL Server replacement on a fresh database,
# then runs the tests under Mono against it.
set -e
cd "$(dirname "$0")/.."
export MONO_IOMAP=all
dotnet build tests -nologo -v q
dotnet build stubs/SqlServer -nologo -v q
dotnet build stubs/WebServices -nologo -v q

# the SQL Server replacement on a free local port, with a new database made from the program's schema script
for PORT in $(seq 14330 14430); do (echo > /dev/tcp/127.0.0.1/$PORT) 2>/dev/null || break; done
DB=$(mktemp -d)/DorvoRio.sqlite
INIT=""
[ -f src/DorvoRio.sql ] && INIT="--init src/DorvoRio.sql"
dotnet stubs/SqlServer/bin/Debug/net10.0/SqlServer.dll $PORT "$DB" $INIT &
SERVER=$!
trap 'kill $SERVER $SEDE $WEB $CUPS $FTP $SMTP 2>/dev/null; wait $CUPS 2>/dev/null; rm -rf "$(dirname "$DB")"' EXIT
for i in $(seq 1 120); do (echo > /dev/tcp/127.0.0.1/$PORT) 2>/dev/null && break; sleep 0.5; done

# the head office's database on a second replacement, and the web services' replacement (stubs/WebServices)
# that keeps there the documents the shop sends through SalvaDocumenti.Service1Client
for SPORT in $(seq $((PORT + 1)) 14530); do (echo > /dev/tcp/127.0.0.1/$SPORT) 2>/dev/null || break; done
dotnet stubs/SqlServer/bin/Debug/net10.0/SqlServer.dll $SPORT "$(dirname "$DB")/Sede.sqlite" $INIT &
SEDE=$!
for i in $(seq 1 120); do (echo > /dev/tcp/127.0.0.1/$SPORT) 2>/dev/null && break; sleep 0.5; done
for WPORT in $(seq 18080 18180); do (echo > /dev/tcp/127.0.0.1/$WPORT) 2>/dev/null || break; done
export DORVORIO_TEST_WEB_CNN="Data Source=127.0.0.1,$SPORT;Initial Catalog=DORVORIO;User ID=sa;Password=sa;Enlist=False;Pooling=True"
export DORVORIO_TEST_WEB_URL="http://localhost:$WPORT/Service1.svc"
mono stubs/WebServices/bin/Debug/net48/WebServices.exe --port $WPORT --db "$DORVORIO_TEST_WEB_CNN" &
WEB=$!
for i in $(seq 1 60); do (echo > /dev/tcp/127.0.0.1/$WPORT) 2>/dev/null && break; sleep 0.5; done

# printing: a print queue of the run's own (scripts/stampante.sh)
source scripts/stampante.sh "$(dirname "$DB")/cups"

# the FTP server the head office and the shops exchange their packages on (FilesManager): a shop logs in with
# its code and the settings' FTPPassword, its folder holds IN (from the head office) and OUT (to it)
for FPORT in $(seq 2130 2230); do (echo > /dev/tcp/127.0.0.1/$FPORT) 2>/dev/null || break; done
export DORVORIO_TEST_FTP="ftp://127.0.0.1:$FPORT/" DORVORIO_TEST_FTP_DIR="$(dirname "$DB")/ftp"
mkdir -p "$DORVORIO_TEST_FTP_DIR" "$(dirname "$DB")/updates"
/usr/bin/python3 - "$DORVORIO_TEST_FTP_DIR" $FPORT dorvorio > "$(dirname "$DB")/ftp.log" 2>&1 <<'PYTHON' &
import os, sys
from pyftpdlib.authorizers import DummyAuthorizer, AuthenticationFailed
from pyftpdlib.handlers import FTPHandler
from pyftpdlib.servers import FTPServer
root, port, password = sys.argv[1], int(sys.argv[2]), sys.argv[3]
class Negozi(DummyAuthorizer):
    def validate_authentication(self, username, pw, handler):
        if pw != password: raise AuthenticationFailed("Authentication failed.")
        if not self.has_user(username):
            for d in ("IN", "OUT"): os.makedirs(os.path.join(root, username, d), exist_ok=True)
            self.add_user(username, password, os.path.join(root, username), perm="elradfmwMT")
FTPHandler.authorizer = Negozi()
FTPServer(("127.0.0.1", port), FTPHandler).serve_forever()
PYTHON
FTP=$!
for i in $(seq 1 60); do (echo > /dev/tcp/127.0.0.1/$FPORT) 2>/dev/null && break; sleep 0.5; done

# the SMTP server the program's mails go to (Functions.SendMail): what it receives is written to DORVORIO_TEST_SMTP_LOG
for MPORT in $(seq 2530 2630); do (echo > /dev/tcp/127.0.0.1/$MPORT) 2>/dev/null || break; done
export DORVORIO_TEST_SMTP_LOG="$(dirname "$DB")/smtp.log"
/usr/bin/python3 -u -m aiosmtpd -n -l 127.0.0.1:$MPORT > "$DORVORIO_TEST_SMTP_LOG" 2>&1 &
SMTP=$!
for i in $(seq 1 60); do (echo > /dev/tcp/127.0.0.1/$MPORT) 2>/dev/null && break; sleep 0.5; done

# the program's connection string (My.Settings cnnDbNegozi) points at it; with -noappdomain the runner's
# config is the one in force. Enlist=False: Mono's System.Transactions fails every TransactionScope that a
# SqlConnection enlists in once the scope ends, so connections here don't enlist.
RUNNER=tests/bin/Debug/net48
# the update folder the program checks (AutoUpdate reads RemotePath from appSettings)
UPDATES="$(dirname "$DB")/updates/"
CNN="Data Source=127.0.0.1,$PORT;Initial Catalog=DORVORIO;User ID=sa;Password=sa;Enlist=False;Pooling=True;MultipleActiveResultSets=True"
export DORVORIO_TEST_CNN="$CNN"
cat > $RUNNER/xunit.console.exe.config <<CONFIG
<?xml version="1.0" encoding="utf-8"?>
<configuration>
  <configSections>
    <sectionGroup name="applicationSettings" type="System.Configuration.ApplicationSettingsGroup, System, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089">
      <section name="DorvoRio.My.MySettings" type="System.Configuration.ClientSettingsSection, System, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089" requirePermission="false" />
    </sectionGroup>
  </configSections>
  <startup useLegacyV2RuntimeActivationPolicy="true">
    <supportedRuntime version="v4.0" sku=".NETFramework,Version=v4.7.2" />
  </startup>
  <system.serviceModel>
    <client>
      <endpoint address="$DORVORIO_TEST_WEB_URL" binding="basicHttpBinding" contract="SalvaDocumenti.IService1" name="BasicHttpBinding_IService1" />
    </client>
  </system.serviceModel>
  <appSettings>
    <add key="RemotePath" value="$UPDATES" />
  </appSettings>
  <connectionStrings>
    <add name="DorvoRio.My.MySettings.cnnDbNegozi" connectionString="$CNN" providerName="System.Data.SqlClient" />
  </connectionStrings>
  <applicationSettings>
    <DorvoRio.My.MySettings>
      <setting name="cnnDbNegozi" serializeAs="String"><value>$CNN</value></setting>
    </DorvoRio.My.MySettings>
  </applicationSettings>
  <runtime>
    <AppContextSwitchOverrides value="Switch.System.Diagnostics.IgnorePortablePDBsInStackTraces=false" />
  </runtime>
</configuration>
CONFIG
# the settings files as the program ships them (a run's tests change the copy beside the runner)
rm -rf $RUNNER/ConfigurationFiles && cp -r src/ConfigurationFiles $RUNNER/
# the program's log4net configurations write to the same database
for f in $RUNNER/ConfigurationFiles/*Log4Net.config; do
  sed -i "s|<connectionString value=\"[^\"]*\"|<connectionString value=\"$CNN\"|" "$f"
done
# the mails go to the run's SMTP server, sent from an address there, as in the start's settings
sed -i "s|<appSettings>|&<add key=\"SmtpAddress\" value=\"127.0.0.1\" /><add key=\"SmtpPort\" value=\"$MPORT\" /><add key=\"SmtpUser\" value=\"dorvorio@localhost\" />|" $RUNNER/ConfigurationFiles/Generale.xml

# the file dialogs (Mono's own) keep their last folder in the home folder and open on the desktop: the run has a
# home of its own, with its desktop folder, so that no other run's choices reach it
export HOME="$(dirname "$DB")/home"
mkdir -p "$HOME/Desktop"
# the tests' files (Path.GetTempPath) in a folder of the run's own, which the file dialogs list
export TMPDIR="$(dirname "$DB")/tmp"
mkdir -p "$TMPDIR"

# screens need a display: Xvfb where there is none
XVFB=()
[ -z "$DISPLAY" ] && XVFB=(xvfb-run -a -s "-screen 0 1280x1024x24")
# Each test class (or those named in CLASSI) runs in a process of its own, starting from the settings files the program ships with: the
# program keeps its settings process-wide (CFGManager, the main window, the logged user), as from one start of
# the program to the next.
CLASSI=${CLASSI:-$(awk '/^Public Class /{c=$3} /<Fact/ && c{print c}' tests/*.vb | sort -u)}
cp -r $RUNNER/ConfigurationFiles "$(dirname "$DB")/ConfigurationFiles.0"
# the program's users run it on Italian Windows: Italian culture, and its ANSI code page (1252) for Encoding.Default
# (Debian locales-all)
export LC_ALL=it_IT.ISO-8859-1
cd $RUNNER
ESITO=0
for C in $CLASSI; do
  # a class whose Mono process dies of a native crash (one libgdiplus abort in CI) or hangs (a window no answer
  # closes) is stopped and run once more; failed tests fail
  for PROVA in 1 2; do
    rm -rf ConfigurationFiles && cp -r "$(dirname "$DB")/ConfigurationFiles.0" ConfigurationFiles
    RC=0
    timeout -k 30 900 "${XVFB[@]}" mono xunit.console.exe DorvoRio.Tests.dll -noappdomain -class DorvoRio.Tests.$C $XUNIT_ARGS || RC=$?
    [ $RC -lt 124 ] && break
    echo "$C: Mono ended with $RC (run $PROVA)"
  done
  [ $RC = 0 ] || ESITO=1
done
exit $ESITO
