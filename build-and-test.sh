#!/bin/bash
# Builds the whole suite and runs every test. Starts MariaDB and loads the schema when needed.
set -e
cd "$(dirname "$0")"
mysqladmin ping >/dev/null 2>&1 || service mariadb start
mysql -e "CREATE DATABASE IF NOT EXISTS lansaro; CREATE DATABASE IF NOT EXISTS lansaro_sqlserver;
  CREATE USER IF NOT EXISTS 'lansaro'@'localhost' IDENTIFIED BY 'lansaro';
  GRANT ALL ON lansaro.* TO 'lansaro'@'localhost'; GRANT ALL ON lansaro_sqlserver.* TO 'lansaro'@'localhost';"
for banco in lansaro lansaro_sqlserver; do mysql "$banco" < Lansaro_Componentes/Esquema.sql; done
dotnet build Lansaro.slnx
# Stand-ins (stubs/) beside PelraNix and its tests: Lame.exe and the ACM library libMsacm32.so.
programa=002_PelraNix/src/bin/Debug/net48
gcc -shared -fPIC -o "$programa/libMsacm32.so" stubs/Msacm32.c -lmpg123
cp stubs/Lame.exe "$programa/"
cp "$programa/libMsacm32.so" stubs/Lame.exe 002_PelraNix/PelraNix.Tests/bin/Debug/net48/
runner="$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
export MONO_IOMAP=all
# Each run is judged by its summary line: Mono's WinForms can crash in a finalizer while the
# process exits, after the summary, which makes the exit code useless.
passed=0; failed=0
for testes in */*.Tests/bin/Debug/net48/*.Tests.dll; do
  resumo=$(xvfb-run -a mono "$runner" "$testes" -noshadow -appdomains denied 2>&1 | tee /dev/stderr | grep -E "^ +[A-Za-z.]+ +Total: " || true)
  total=$(sed -nE 's/.*Total: ([0-9]+), Errors: ([0-9]+), Failed: ([0-9]+).*/\1/p' <<< "$resumo")
  falhas=$(sed -nE 's/.*Total: ([0-9]+), Errors: ([0-9]+), Failed: ([0-9]+).*/\2+\3/p' <<< "$resumo")
  if [ -z "$total" ]; then echo "$testes: no summary"; failed=$((failed + 1)); continue; fi
  passed=$((passed + total - (falhas))); failed=$((failed + falhas))
done
echo "$passed passed, $failed failed"
[ "$failed" -eq 0 ] && [ "$passed" -gt 0 ]
