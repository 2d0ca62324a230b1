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
runner="$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
export MONO_IOMAP=all
status=0
for testes in */*.Tests/bin/Debug/net48/*.Tests.dll; do
  xvfb-run -a mono "$runner" "$testes" -noshadow -appdomains denied || status=1
done
exit $status
