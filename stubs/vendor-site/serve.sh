#!/bin/bash
# Stand-in for the vendor's update site (www.vendor-site.example): serves this folder over HTTP
# on 127.0.0.1 port 80, and points the site's name at this machine with a hosts entry.
# Run it as root before the program; it returns once the site answers.
cd "$(dirname "$0")"
grep -q ' www.vendor-site.example$' /etc/hosts || echo '127.0.0.1 www.vendor-site.example' >> /etc/hosts
python3 -m http.server 80 --bind 127.0.0.1 --directory . >/dev/null 2>&1 &
for i in $(seq 50); do
    python3 -c 'import urllib.request; urllib.request.urlopen("http://www.vendor-site.example/")' 2>/dev/null && exit 0
    sleep 0.2
done
echo "vendor-site stand-in did not start" >&2
exit 1
