#!/usr/bin/env bash
# Installs from Debian's packages what the parts need beside the dotnet SDK: Mono, Xvfb for the desktop
# programs, PostgreSQL behind the SQL Server stand-in, and nginx with mono-fastcgi-server4 for the sites.
set -euo pipefail
apt-get update -qq
DEBIAN_FRONTEND=noninteractive apt-get install -y -qq mono-complete xvfb postgresql nginx mono-fastcgi-server4 > /dev/null
