#!/usr/bin/env bash
# Stands in for the printer the screens print on: a CUPS queue "Standin" that discards its jobs.
# Mono's printing (PrintDialog, Print, also to a file, and the preview) needs an installed
# printer; run this once before the tests (as root).
set -euo pipefail
if ! command -v cupsd >/dev/null || ! command -v lpadmin >/dev/null; then
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y -qq --no-install-recommends cups-daemon cups-client >/dev/null
fi
pgrep -x cupsd >/dev/null || cupsd
for _ in $(seq 1 20); do lpstat -r 2>/dev/null | grep -q 'is running' && break; sleep 0.5; done
lpstat -p Standin >/dev/null 2>&1 || lpadmin -p Standin -E -v file:///dev/null
lpadmin -d Standin
