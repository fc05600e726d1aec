#!/bin/bash
# Installs what the machine needs from Debian's packages: Mono (references, tests, the host), nginx,
# the stand-in mail server and jQuery; asks apt only when one is missing.
set -e
packages="mono-complete mono-fastcgi-server4 nginx-light python3-aiosmtpd libjs-jquery libjs-jquery-ui"
missing=$(for p in $packages; do dpkg -s "$p" > /dev/null 2>&1 || echo "$p"; done)
if [ -n "$missing" ]; then
  apt-get update
  DEBIAN_FRONTEND=noninteractive apt-get install -y $missing
fi
