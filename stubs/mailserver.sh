#!/usr/bin/env bash
# Stand-in for the mail provider's server: Debian's postfix takes mail over SMTP on 127.0.0.1
# ports 25 and 587 (no login, loopback only) and files it into one Maildir per listed address;
# dovecot serves those Maildirs over POP3 on 127.0.0.1 port 110 with the listed passwords.
# Their configuration, logs and mail stay under DIR. Installs them when missing.
# Usage: stubs/mailserver.sh DIR address:password [address:password ...]
set -euo pipefail
[ $# -ge 2 ] || { echo "usage: $0 DIR address:password [address:password ...]" >&2; exit 2; }
mkdir -p "$1"; dir=$(cd "$1" && pwd); shift
if ! command -v postfix >/dev/null || ! command -v dovecot >/dev/null; then
  echo "postfix postfix/main_mailer_type select No configuration" | debconf-set-selections
  apt-get update -q >/dev/null
  DEBIAN_FRONTEND=noninteractive apt-get install -y -q postfix dovecot-pop3d >/dev/null
fi
mkdir -p "$dir/postfix" "$dir/mail"
: > "$dir/postfix/mailboxes"; : > "$dir/passwd"; domains=""
for entry in "$@"; do
  address=${entry%%:*}
  echo "$address $address/" >> "$dir/postfix/mailboxes"
  echo "$address:{PLAIN}${entry#*:}" >> "$dir/passwd"
  domains="$domains ${address#*@}"
done
chown nobody:nogroup "$dir/mail"

cat > "$dir/postfix/main.cf" <<CONF
compatibility_level = 3.6
myhostname = localhost
mydestination =
inet_interfaces = 127.0.0.1
inet_protocols = ipv4
mynetworks = 127.0.0.0/8
smtpd_relay_restrictions = permit_mynetworks, reject
alias_maps =
maillog_file = $dir/postfix.log
maillog_file_prefixes = $dir
virtual_mailbox_domains = $domains
virtual_mailbox_base = $dir/mail
virtual_mailbox_maps = texthash:$dir/postfix/mailboxes
virtual_uid_maps = static:65534
virtual_gid_maps = static:65534
message_size_limit = 52428800
virtual_mailbox_limit = 0
CONF
# Debian's services, none chrooted, and the submission port beside port 25.
sed -E 's/^([a-z]+ +(inet|unix|unix-dgram|fifo|pass) +[-ny] +[-ny] +)[-y]/\1n/' /usr/share/postfix/master.cf.dist > "$dir/postfix/master.cf"
echo "submission inet n - n - - smtpd" >> "$dir/postfix/master.cf"

cat > "$dir/dovecot.conf" <<CONF
protocols = pop3
listen = 127.0.0.1
ssl = no
disable_plaintext_auth = no
log_path = $dir/dovecot.log
mail_location = maildir:$dir/mail/%u
pop3_uidl_format = %08Xu%08Xv
passdb {
  driver = passwd-file
  args = $dir/passwd
}
userdb {
  driver = static
  args = uid=65534 gid=65534 home=$dir/mail/%u
}
CONF

postfix -c "$dir/postfix" stop >/dev/null 2>&1 || true
postfix stop >/dev/null 2>&1 || true
pkill -x dovecot 2>/dev/null || true
for _ in $(seq 50); do pgrep -x master >/dev/null || pgrep -x dovecot >/dev/null || break; sleep 0.2; done
postfix -c "$dir/postfix" start >/dev/null 2>&1 </dev/null
dovecot -c "$dir/dovecot.conf" >/dev/null 2>&1 </dev/null
for port in 25 587 110; do
  for _ in $(seq 50); do (exec 3<>/dev/tcp/127.0.0.1/$port) 2>/dev/null && break; sleep 0.2; done
done
echo "mail server on 127.0.0.1: SMTP 25/587, POP3 110; mail under $dir/mail"
