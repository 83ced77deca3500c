#!/usr/bin/env bash
# Starts what the kiosk needs: MariaDB with the ERP12 database (loaded from src/ERP12.sql when it
# is new), CUPS with the cups-pdf queue PDF as the default printer, and the SQL Server stand-in on
# 127.0.0.1:1433, then waits until that port answers.
set -euo pipefail
cd "$(dirname "$0")"
mysqladmin ping >/dev/null 2>&1 || service mariadb start >/dev/null
mysql -e 'USE ERP12' 2>/dev/null || mysql --default-character-set=utf8mb4 < src/ERP12.sql
lpstat -r 2>/dev/null | grep -q 'is running' || service cups start >/dev/null
for _ in $(seq 30); do lpstat -r 2>/dev/null | grep -q 'is running' && break; sleep 1; done
lpstat -p PDF >/dev/null 2>&1 || lpadmin -p PDF -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd -E
lpadmin -d PDF
answers() { (exec 3<>"/dev/tcp/127.0.0.1/$1") 2>/dev/null; }
if ! answers 1433; then
  dotnet build stubs/SqlServer -nologo -v q
  nohup dotnet stubs/SqlServer/bin/Debug/net10.0/SqlServer.dll > /tmp/sqlserver-standin.log 2>&1 &
fi
for _ in $(seq 60); do answers 1433 && exit 0; sleep 1; done
echo "the SQL Server stand-in did not answer on 127.0.0.1:1433" >&2
exit 1
